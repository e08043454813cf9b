''' <summary>
''' Holds the application-wide state shared by the mail sending code as public module fields, among
''' them SMTP/POP3 account settings, recipient-table column mappings, extraction conditions, message
''' parts, emoji tables and registration data. The connection-string builders turn that state into
''' OLE DB or ODBC strings. setConnectionString picks a provider from dbFileTypeFlag, while the
''' settings, log, reservation and system builders pick Jet 4.0 or ACE 12.0 by process bitness and a
''' folder by SysFileType. getAccountInfo and getSendMailData fill a list control from the settings
''' and reservation files, and getReserveDataSet loads active reservations into dtSetRsv.
''' strAppDataPath, strCommonAppDataPath, sysFileName, tableFileName and SysFileType must be set
''' before any builder or loader runs, and ClearVariableData puts many per-setting fields back to
''' their defaults.
''' </summary>
Module Module1

    ''' <summary>
    ''' One reservation entry. The times and flags for one scheduled send live together here, and
    ''' rsvData holds an array of these.
    ''' </summary>
    Public Class reserveDataInfo
        '各項目
        Public MailTime As String '予約時間 yyyy/MM/dd HH:mm:ss  
        Public Interval As String '定期間隔  
        ''' <summary>
        ''' MailTime keeps the reservation time as text, while NextTime holds the computed next send
        ''' as a DateTime so it can be compared directly.
        ''' </summary>
        Public NextTime As DateTime '次回送信時間
        Public SetupName As String '設定名 
        Public MailName As String '予約送信名称 
        Public MailState As Boolean '予約可否  
        Public MailMode As Boolean '予約動作 
        Public intRepeat As Short '繰り返し間隔
        Public Importance As String 'メール優先度
        Public DNT As Boolean  '開封通知要請
        Public MailClass As String  'メール種別
    End Class

    ''' <summary>
    ''' Code page 50220 is the .NET code page for iso-2022-jp, so this pair names the same JIS
    ''' encoding once as a MIME charset label and once as a code page number.
    ''' </summary>
    Public Const MAIL_CHARACTER_CODE As String = "iso-2022-jp"
    Public Const MAIL_CODE_PAGE As Integer = 50220

    Public Const EXE_FILE_NAME As String = "BitMailPRO9.exe"
    Public Const MAIL_SVR_FILE_NAME As String = "regPRO.nbs"
    Public Const MAIL_LOG_FILE_NAME As String = "logPRO.nbs"
    Public Const MAIL_RSV_FILE_NAME As String = "rsvPRO.nbs"
    Public Const MAIL_SYS_FILE_NAME As String = "sysPRO.nbs"

    ''' <summary>
    ''' REGPASS is used by setRegConnectionString, LOGPASS by setLogConnectionString and SYSPASS by
    ''' setSysConnectionString. setRsvConnectionString sends no password.
    ''' </summary>
    Public Const REGPASS As String = "YOUR_DB_PASSWORD"
    Public Const LOGPASS As String = "YOUR_DB_PASSWORD"
    Public Const SYSPASS As String = "YOUR_DB_PASSWORD"

    'メール送信のバーション区別
    Public Const MAIL_CHARACTER As String = "日本語(JIS)"

    'Constによって置き換えられる
    Public Const account As Short = 1
    ''' <summary>
    ''' Short codes 1, 2 and 3, kept as constants so that callers compare named values instead of
    ''' bare numbers.
    ''' </summary>
    Public Const DOMAIN As Short = 2
    Public Const Email As Short = 3

    '定数宣言
    Public Const TIMER_INTERVAL As Short = 10000
    ''' <summary>
    ''' Used as the upper bound of every emoji table below, so each of those arrays has 176 slots,
    ''' indexed 0 to 175.
    ''' </summary>
    Public Const EMOJI_COUNT As Integer = 175

    'OS設定変数
    Public WinOs As String 'Os情報
    ''' <summary>
    ''' Of these two folders, setReg/Log/RsvConnectionString and the file checks use
    ''' strCommonAppDataPath when SysFileType is 1 and strAppDataPath otherwise.
    ''' </summary>
    Public strAppDataPath As String 'アプリケーションデータ格納パス
    Public strCommonAppDataPath As String 'アプリケーション共有データ格納パス

    'OODBファイル
    Public MdbFileName As String
    Public tableName As String
    Public tableFileName As String
    Public sysFileName As String
    Public prgDirName As String
    Public textFileName As String

    '送信メールデータ変数
    Public intSendMode As Short
    Public strID As String
    'ヘッダー情報用変数
    Public strNicName As String
    Public intDefaultSet As Short
    Public SMTPServerName As String
    Public POP3ServerName As String
    Public PassWord As String
    Public AccountName As String
    Public strSmtpUser As String
    Public strSmtpPass As String
    Public fromName As String 'メール送信者名称
    Public BccMailAddress As String
    Public importFlag As Short
    Public memberText As String
    Public MemberFormat As String
    '本体情報用変数
    Public sendMemberFlag As Short
    Public sendCheckFlag As Short
    Public AttachSwitch As Short
    Public AuthSystem As Short
    Public SmtpAccount As String
    Public SmtpPassword As String
    Public strBoundary As String

    'CSV連携用変数
    Public refTableName As String
    Public refIDNo As String
    Public refSendCheck As String
    Public refName As String
    Public refEmail As String
    Public refCompany As String
    Public refDepartment As String 'Rev2.2
    Public refTitle As String '追加 Rev2.2
    Public refTestSend As String
    Public refExclude As String
    Public refReplyCheck As String
    Public refAttach1 As String
    Public refAttach2 As String
    Public refAttach3 As String
    Public refPrivacyLevel As Integer
    ''' <summary>
    ''' Declared with upper bound 20, so both arrays have 21 slots. ClearVariableData only blanks
    ''' refiStr indexes 0 to InsertMax (19).
    ''' </summary>
    Public refiStr(20) As String
    Public refiNull(20) As Boolean
    '抽出条件
    Public strWFlag As String
    ''' <summary>
    ''' Five column/key slots (0 to 4) for extraction conditions, with four strWJoin slots (0 to 3).
    ''' ClearVariableData clears them with loops over exactly these ranges.
    ''' </summary>
    Public strWCol(4) As String
    Public strWKey(4) As String
    Public strWJoin(3) As String
    Public strWString As String
    Public MasterWhere As String
    Public strFixedSubject As String
    Public strFixedBody As String

    '------------------------------------------------------------------------------------------------------------
    '個別データ変数
    '------------------------------------------------------------------------------------------------------------
    Public connectInfo As Short

    '送信情報設定変数(レジストリ用)
    Public SendCancelFlag As Short
    Public strSMTPServerName As String
    Public strSmtpAccount As String
    Public strSmtpPassword As String
    Public strPOP3ServerName As String
    Public strPop3Account As String
    Public strPop3Password As String
    Public strSenderName As String
    Public strRsvName As String
    Public strMailSubject As String
    Public strMailBody As String
    Public strRegularMailBody As String
    Public RegularFlag As Byte

    Public intAttachFileFlag As Short
    ''' <summary>
    ''' Upper bound 2 gives three attachment slots, the same count as refAttach1 to refAttach3.
    ''' </summary>
    Public strAttachFile(2) As String
    Public strAttachMessage(2) As String
    Public strMailHeader As String
    Public strMailMessage As String
    Public strTextMailMessage As String
    Public strSigneture As String

    '1スレッド用情報保管変数
    Public strFromAddress As String
    Public strBccAddress() As String
    Public strToAddress As String
    Public strToName As String
    Public strDataMessage As String
    Public strDomain As String

    'CC情報
    Public CcMode As Boolean
    Public CCNameFld As String
    Public CCEmailFld As String
    Public strCcName As String
    Public strCcAddress As String

    '差し出し人情報
    Public SmtpOmitMode As Boolean
    Public SenderChangeMode As Boolean
    Public SenderNameFld As String
    Public SenderEmailFld As String

    '   送信時使用変数
    Public strSenderNameOrg As String
    Public strFromAddressOrg As String
    Public WinOsType As Short
    Public SysFileType As Short
    '   本文多重分割送信用
    Public strMailBodyPart(2) As String
    Public strMailBodyPartOrg(2) As String
    Public intBodyStartPos As Short
    Public lngBodyEndPos As Integer
    Public strMailBodyOrg As String
    Public bufSendSubject As String
    Public ReplyAddress As String
    Public BccAddress As String
    '追加 Rev2.0
    Public SMTPPort As Integer
    Public POP3Port As Integer
    Public intApopFlag As Short

    'SSL設定追加
    Public SslConnMode As Boolean
    Public SslSendMode As Boolean

    'OAuth2.0連携変数追加
    Public strOAuthProviderCode As String
    Public blnOAuthConnect As Boolean
    Public strAuthorizeCode As String
    Public strAccessToken As String
    Public strRefreshToken As String
    Public strTokenYMD As String

    'Rev3.9.3追加
    Public SaveBodyText As Short

    'Rev4.2.5
    Public MailType As Short 'メールの種類、０：平文、１：Html文、２：Mime文
    'Rev4.2.6
    Public ConvertFileName As String 'CSVファイル名
    Public ConvertCsvDir As String 'CSV保存フォルダ
    'Rev4.3.4
    Public stFileName As String 'CSV出力ファイル名

    Public startTime As Date
    Public endTime As Date
    Public lngSendLimit As Integer
    Public intReconnectInterval As Integer
    Public intSleepTime As Short
    Public intNewLinePosition As Integer 'データを改行する文字位置
    Public rtnOK As Integer
    Public rtnERR As Integer

    Public InsertSwitch As Byte
    Public InsertFlag As Short
    Public iStr1 As String
    ''' <summary>
    ''' iStr, iStrUse and i_null all have upper bound 19, which equals InsertMax, so a loop from 0
    ''' to InsertMax visits every slot of these three arrays.
    ''' </summary>
    Public iStr(19) As String
    Public iStrUse(19) As Boolean
    Public i_null(19) As Boolean
    Public Const InsertMax As Short = 19
    Public InsertERR As Short

    '   新規読込み項目
    Public dbFileTypeFlag As Short
    Public dbPassword As String '追加 Rev2.0
    Public ServerName As String
    Public DatabaseName As String
    Public dbUserID As String
    Public TitleFlg As Boolean
    Public strCnString As String
    '---------------------------------------------------------
    '設定項目の「整形式」対応
    Public CheckStatusQuo As String
    Public CheckMobile As String
    Public CheckRFC As String
    '---------------------------------------------------------
    Public ImportanceHeader As String
    Public strPriorityValue As String
    Public DNT As Boolean

    '   Smtp送信用通信変数
    Public _stream As System.Net.Sockets.NetworkStream
    Public _recMsg As String
    Public _sslstream As System.Net.Security.SslStream
    Public _sslrecMsg As String

    '   エンコード用変数
    Public CharCode As String
    Public CharCodeUC As String
    Public CTEncoding As String
    Public CodePage As Integer

    '------------------------------------------------------------------------------------------------------------
    '   文字列コードNo取得用変数
    '------------------------------------------------------------------------------------------------------------
    Public s As Integer
    Public ecnt As Integer

    '------------------------------------------------------------------------------------------------------------
    '   絵文字変換用変数
    '------------------------------------------------------------------------------------------------------------
    Public EmojiFlag As Byte
    Public byteMailBody() As Byte
    ''' <summary>
    ''' Parallel emoji tables that all share index i, so entry i in each array describes the same
    ''' emoji.
    ''' </summary>
    Public strECode(EMOJI_COUNT) As String
    Public d1(EMOJI_COUNT) As String
    Public d2(EMOJI_COUNT) As String
    Public a1(EMOJI_COUNT) As String
    Public a2(EMOJI_COUNT) As String
    Public s1(EMOJI_COUNT) As String
    Public s2(EMOJI_COUNT) As String
    Public s3(EMOJI_COUNT) As String
    Public e1(EMOJI_COUNT) As String
    Public e2(EMOJI_COUNT) As String
    Public w1(EMOJI_COUNT) As String
    Public w2(EMOJI_COUNT) As String
    Public pc(EMOJI_COUNT) As String
    Public BadRecord() As String

    '   フォームオープン時初期処理実行・割り込み禁止フラグ
    Public StartUpFlag As Short
    Public AutoSendFlag As Short

    '   データグリッドビュー用データテーブル
    Public dtSetDGV As New DataSet("SendList")

    '   CSV項目用コンボボックス格納配列
    Public CsvFlds() As ComboBox
    Public dbLabels() As Label
    Public blnAscFlg() As Boolean

    Public StateValue As Short
    Public StopFlag As Short
    Public OpenModeFlag As Short

    '   予約データ格納用変数
    Public rsvData() As reserveDataInfo
    ''' <summary>
    ''' Upper bound 20 gives 21 slots for next reservation times.
    ''' </summary>
    Public NextReserveTime(20) As DateTime
    ''' <summary>
    ''' Read once at module start-up and used as the caption of every message box in this module.
    ''' </summary>
    Public _AssemblyName As String = My.Application.Info.AssemblyName

    '   プレビュー画面用変数
    Public targetNicName As String
    Public targetMail As String
    Public targetSign As String

    '登録情報関連
    Public RegUserName As String 'ユーザー名
    Public RegGroupName As String  '団体名
    Public RegCodeNumber As String 'レジストリキー
    Public ModeFlag As Short  '管理モードフラグ:０ｉ本番モード　１：シリアル認証中
    Public SpModeFlag As Short 'スペシャルモード(機能限定モード)
    Public SerialCode As String 'シリアルキーコード
    Public RegSerialKey1 As String 'シリアルキー登録番号1
    Public RegSerialKey2 As String 'シリアルキー登録番号2
    Public RegSerialKey3 As String 'シリアルキー登録番号3
    Public RegSerialKey4 As String 'シリアルキー登録番号4
    Public RegSerialKey5 As String 'シリアルキー登録番号5
    Public RegSerialKey6 As String 'シリアルキー登録番号6
    Public RegSerialKey7 As String 'シリアルキー登録番号7
    Public RegSerialKey8 As String 'シリアルキー登録番号8
    Public RegSerialKey9 As String 'シリアルキー登録番号9
    Public CryptFlag As String 'シリアルキー暗号化フラグ : 1 is cripted
    Public CryptCode As String 'シリアル暗号コード
    Public OrgCode As String 'シリアルキー登録番号34
    Public RegVersion As String
    Public OrgPasswd As String 'パスワード
    Public CryptPasswd As String 'パスワード
    Public SerialCodeMD5 As String

    ''' <summary>
    ''' Replaced with a new DataSet on every call to getReserveDataSet, so references taken before
    ''' that call keep the old data.
    ''' </summary>
    Public dtSetRsv As DataSet

    'Rev5.5.0 追加

    Public strMailSubjectORG As String
    Public strMailMessageORG As String
    Public strSettingName As String
    Public strMailSubjectLog As String
    Public strUniqueSubject As String '追加 Rev4.0

    ''' <summary>
    ''' Returns the recipient-database connection string for dbFileTypeFlag, or an empty string for
    ''' an unknown flag. For example, flag 21 with ServerName "srv", DatabaseName "db", dbUserID "u"
    ''' and dbPassword "p" gives "PROVIDER=SQLOLEDB;Data Source=srv;Initial catalog=db;User
    ''' ID=u;Password=p;".
    ''' </summary>
    Public Function setConnectionString() As String
        '送信データベースとの接続

        Try

            ' Flags 0 and 1 are password-protected Access files through Jet 4.0 or ACE 12.0, 10
            ' and 11 are Excel workbooks, 20 and 21 are SQLOLEDB, 30 is OraOLEDB and 40 and 50 are
            ' ODBC DSNs. Values are joined in without quoting except in case 30.
            Select Case dbFileTypeFlag
                Case 0
                    setConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & tableFileName & ";Jet OLEDB:Database Password=" & dbPassword & ";"
                Case 1
                    setConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & tableFileName & ";Jet OLEDB:Database Password=" & dbPassword & ";"

                Case 10
                    setConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & tableFileName & ";;Extended Properties=Excel 8.0;"
                Case 11
                    ' HDR=YES makes the provider read the first sheet row as column names, so the
                    ' ref* field mappings can match header text.
                    setConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & tableFileName & ";Extended Properties=""Excel 12.0;HDR=YES"";"
                Case 20
                    ' Integrated Security=SSPI signs in with the current Windows account, so
                    ' dbUserID and dbPassword are ignored in this case.
                    setConnectionString = "Provider=SQLOLEDB;Server=" & ServerName & ";Database=" & DatabaseName & ";Persist Security Info=FALSE;Integrated Security=SSPI"
                Case 21
                    setConnectionString = "PROVIDER=SQLOLEDB;Data Source=" & ServerName & ";Initial catalog=" & DatabaseName & ";User ID=" & dbUserID & ";Password=" & dbPassword & ";"
                Case 30
                    setConnectionString = "Provider=OraOLEDB.Oracle;Data Source='" & ServerName & "';User ID='" & dbUserID & "';Password='" & dbPassword & "'"
                Case 40
                    setConnectionString = "dsn=" & ServerName & ";UID=" & dbUserID & ";PWD=" & dbPassword & ";"
                Case 50
                    setConnectionString = "dsn=" & ServerName & ";UID=" & dbUserID & ";PWD=" & dbPassword & ";"
                ' An unknown flag gives an empty string, so callers must check for that before
                ' opening a connection.
                Case Else
                    Return ""
            End Select

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Builds the settings-database connection string. The provider is chosen by bitness and the
    ''' folder by SysFileType, giving four variants.
    ''' </summary>
    Public Function setRegConnectionString() As String

        '送信設定データベースとの接続

        If Environment.Is64BitProcess = True Then
            If (SysFileType = 1) Then
                setRegConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strCommonAppDataPath & "\" & MAIL_SVR_FILE_NAME & ";Jet OLEDB:Database Password=" & REGPASS & ";"
            Else
                setRegConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strAppDataPath & "\" & MAIL_SVR_FILE_NAME & ";Jet OLEDB:Database Password=" & REGPASS & ";"
            End If
        Else
            If (SysFileType = 1) Then
                setRegConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strCommonAppDataPath & "\" & MAIL_SVR_FILE_NAME & ";Jet OLEDB:Database Password=" & REGPASS & ";"
            Else
                setRegConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strAppDataPath & "\" & MAIL_SVR_FILE_NAME & ";Jet OLEDB:Database Password=" & REGPASS & ";"
            End If
        End If

    End Function

    Public Function setLogConnectionString() As String

        'ログ記録データベースとの接続

        If Environment.Is64BitProcess = True Then
            If (SysFileType = 1) Then
                setLogConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strCommonAppDataPath & "\" & MAIL_LOG_FILE_NAME & ";Jet OLEDB:Database Password=" & LOGPASS & ";"
            Else
                setLogConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strAppDataPath & "\" & MAIL_LOG_FILE_NAME & ";Jet OLEDB:Database Password=" & LOGPASS & ";"
            End If
        Else
            If (SysFileType = 1) Then
                setLogConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strCommonAppDataPath & "\" & MAIL_LOG_FILE_NAME & ";Jet OLEDB:Database Password=" & LOGPASS & ";"
            Else
                setLogConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strAppDataPath & "\" & MAIL_LOG_FILE_NAME & ";Jet OLEDB:Database Password=" & LOGPASS & ";"
            End If
        End If
    End Function

    ''' <summary>
    ''' Same provider and folder choice as the settings and log builders, but with no Database
    ''' Password part, so the reservation file opens without one.
    ''' </summary>
    Public Function setRsvConnectionString() As String

        '予約設定データベースとの接続

        If Environment.Is64BitProcess = True Then
            If (SysFileType = 1) Then
                setRsvConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strCommonAppDataPath & "\" & MAIL_RSV_FILE_NAME & ""
            Else
                setRsvConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strAppDataPath & "\" & MAIL_RSV_FILE_NAME & ""
            End If
        Else
            If (SysFileType = 1) Then
                setRsvConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strCommonAppDataPath & "\" & MAIL_RSV_FILE_NAME & ""
            Else
                setRsvConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strAppDataPath & "\" & MAIL_RSV_FILE_NAME & ""
            End If
        End If

    End Function

    ''' <summary>
    ''' Takes its path from sysFileName as given, ignoring SysFileType and the app-data folders, and
    ''' picks only the provider by bitness.
    ''' </summary>
    Public Function setSysConnectionString() As String

        If Environment.Is64BitProcess = True Then
            setSysConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sysFileName & ";Jet OLEDB:Database Password=" & SYSPASS & ";"
        Else
            setSysConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sysFileName & ";Jet OLEDB:Database Password=" & SYSPASS & ";"
        End If

    End Function


    ''' <summary>
    ''' Fills tmpObject with setting names from ConnectRule. It returns -1, after a message box,
    ''' when the settings file is missing, and 0 otherwise. A query failure shows its own message
    ''' but still returns 0. tmpObject is late-bound and needs Items.Clear, Items.Add and Refresh,
    ''' as on a ComboBox or ListBox.
    ''' </summary>
    Public Function getAccountInfo(ByRef tmpObject As Object) As Short

        Dim returnValue As Short
        Dim strExMsg As String
        ' This existence check uses the same folder choice as setRegConnectionString, so it tests
        ' the file that is about to be opened.
        If (SysFileType = 1) Then
            If System.IO.File.Exists(strCommonAppDataPath & "\" & MAIL_SVR_FILE_NAME) = False Then
                returnValue = -1
                strExMsg = strCommonAppDataPath & "\" & MAIL_SVR_FILE_NAME & "ファイルがありません。ご確認ください。"
                MessageBox.Show(strExMsg, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return returnValue
            Else
                returnValue = 0
            End If
        Else
            If System.IO.File.Exists(strAppDataPath & "\" & MAIL_SVR_FILE_NAME) = False Then
                returnValue = -1
                strExMsg = strAppDataPath & "\" & MAIL_SVR_FILE_NAME & "ファイルがありません。ご確認ください。"
                MessageBox.Show(strExMsg, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return returnValue
            Else
                returnValue = 0
            End If
        End If

        ' The list is cleared before the query, so it ends up empty if the query later fails.
        tmpObject.Items.Clear() '送信メンバー：アイテムのクリア
        tmpObject.Refresh()

        Dim sender As New OleDb.OleDbConnection
        Dim sendCom As OleDb.OleDbCommand
        Dim sendReader As OleDb.OleDbDataReader

        Try

            sender.ConnectionString = setRegConnectionString
            sender.Open()

            sendCom = New OleDb.OleDbCommand
            sendCom.Connection = sender
            ' The alias nbitNicName is the name the reader loop reads, and ORDER BY gives the list
            ' in name order.
            sendCom.CommandText = "SELECT NicName as nbitNicName, SettingState FROM ConnectRule ORDER BY NicName;"

            sendReader = sendCom.ExecuteReader

            While sendReader.Read
                ' Rows are skipped when the name is empty or when SettingState is -1. VB's And
                ' evaluates both sides, so SettingState is read even for empty names.
                If sendReader.Item("nbitNicName").ToString.Length > 0 And sendReader.Item("SettingState") <> -1 Then
                    tmpObject.Items.Add(sendReader.Item("nbitNicName").ToString)
                End If
            End While
            sendReader.Close()
        Catch ex As Exception
            MessageBox.Show("送信設定名取得時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' sender is created with New at its declaration, so this check always passes, and
            ' Close runs whether or not Open succeeded.
            If Not sender Is Nothing Then
                sender.Close()
            End If
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Does the same as getAccountInfo but against the reservation file, listing every non-empty
    ''' NicName from MailData with no state filter and no ordering.
    ''' </summary>
    Public Function getSendMailData(ByRef tmpObject As Object) As Short

        Dim returnValue As Short
        Dim strExMsg As String
        If (SysFileType = 1) Then
            If System.IO.File.Exists(strCommonAppDataPath & "\" & MAIL_RSV_FILE_NAME) = False Then
                returnValue = -1
                strExMsg = strCommonAppDataPath & "\" & MAIL_RSV_FILE_NAME & "ファイルがありません。ご確認ください。"
                MessageBox.Show(strExMsg, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return returnValue
            Else
                returnValue = 0
            End If
        Else
            If System.IO.File.Exists(strAppDataPath & "\" & MAIL_RSV_FILE_NAME) = False Then
                returnValue = -1
                strExMsg = strAppDataPath & "\" & MAIL_RSV_FILE_NAME & "ファイルがありません。ご確認ください。"
                MessageBox.Show(strExMsg, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return returnValue
            Else
                returnValue = 0
            End If
        End If

        tmpObject.Items.Clear() '送信メンバー：アイテムのクリア
        tmpObject.Refresh()

        Dim sender As New OleDb.OleDbConnection
        Dim sendCom As OleDb.OleDbCommand
        Dim sendReader As OleDb.OleDbDataReader

        Try
            sender.ConnectionString = setRsvConnectionString()
            sender.Open()

            sendCom = New OleDb.OleDbCommand
            sendCom.Connection = sender
            ' ID is selected but never read. Only NicName reaches the list.
            sendCom.CommandText = "SELECT ID, NicName FROM MailData;"

            sendReader = sendCom.ExecuteReader

            While sendReader.Read
                If sendReader.Item("NicName").ToString.Length > 0 Then
                    tmpObject.Items.Add(sendReader.Item("NicName").ToString)
                End If
            End While
            sendReader.Close()
        Catch ex As Exception
            MessageBox.Show("予約送信名取得時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not sender Is Nothing Then
                sender.Close()
            End If
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Loads rows of TimeTable where unused is False into dtSetRsv under the table name
    ''' "rsvTimeTable". On success the Short result is never assigned, so it is 0.
    ''' </summary>
    Public Function getReserveDataSet() As Short

        Dim sender As New OleDb.OleDbConnection
        Dim sendCom As OleDb.OleDbCommand
        Dim tmpDataAdapter As OleDb.OleDbDataAdapter
        Dim strSQL As String

        sendCom = New OleDb.OleDbCommand
        '予約一覧のデータビューグリッドに一覧を送る
        dtSetRsv = New DataSet("rsvTimeTable")

        ' The IIf in the SQL shows "*****   " for a zero interval and otherwise the interval
        ' followed by two spaces, so rsvInterval 15 appears as "15  " in tmpInterval.
        Try
            sender.ConnectionString = setRsvConnectionString()
            '追加Rev2.6
            strSQL = "SELECT rsvTime, rsvSetupName, rsvMailName, rsvState, rsvMode, IIf(rsvInterval=0,'*****   ',rsvInterval & '  ') AS tmpInterval, rsvRepeatPoint, rsvImportance, rsvDNT, rsvMailClass FROM TimeTable WHERE unused=False;"

            ' The adapter opens and closes the connection itself during Fill, so no explicit Open
            ' or Close is needed here.
            tmpDataAdapter = New OleDb.OleDbDataAdapter(strSQL, sender)
            Try
                dtSetRsv.Clear()
            Catch ex As Exception

            End Try
            tmpDataAdapter.Fill(dtSetRsv, "rsvTimeTable")

        Catch oExcept As Exception
            ' Any load failure resets SysFileType to 0 and calls ClassRegistry.setSysFileType. The
            ' End statement that follows then terminates the whole application.
            SysFileType = 0
            Call ClassRegistry.setSysFileType()
            End
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Resets per-setting fields to defaults. It covers many of the fields above, not all of them,
    ''' and its Short result is never assigned, so it returns 0.
    ''' </summary>
    Public Function ClearVariableData() As Short

        '   各種変数の初期化
        strNicName = ""
        intDefaultSet = 0
        strSMTPServerName = ""
        strSmtpAccount = ""
        strSmtpPassword = ""
        strPOP3ServerName = ""
        strPop3Account = ""
        strPop3Password = ""
        strSenderName = ""
        strFromAddress = ""
        ' 25 and 110 are the standard SMTP and POP3 ports, paired here with SSL off.
        SMTPPort = 25
        SslSendMode = False
        POP3Port = 110
        ReplyAddress = ""
        BccAddress = ""
        importFlag = 0
        sendMemberFlag = 0
        AttachSwitch = 0
        memberText = ""
        MemberFormat = 0
        sendCheckFlag = 0

        '   レジストリ内容
        tableFileName = ""
        refTableName = ""
        refIDNo = ""
        refSendCheck = ""
        refName = ""
        refEmail = ""
        refCompany = ""
        refDepartment = "" 'Rev2.2
        refTitle = ""
        refTestSend = ""
        refExclude = ""
        refReplyCheck = ""
        refAttach1 = ""
        refAttach2 = ""
        refAttach3 = ""
        InsertFlag = 0
        ' Stops at InsertMax (19), so refiStr(20) keeps its previous value.
        For i As Short = 0 To InsertMax
            refiStr(i) = ""
        Next

        '項目抽出条件関連
        MailType = 0
        TitleFlg = False
        strWFlag = ""
        For i As Short = 0 To 4
            strWCol(i) = ""
            strWKey(i) = ""
        Next
        For i As Short = 0 To 3
            strWJoin(i) = ""
        Next
        strWString = ""

        'CC設定
        strCcName = ""
        strCcAddress = ""
        CcMode = False
        CCNameFld = ""
        CCEmailFld = ""

        '差し出し人情報
        SmtpOmitMode = False
        SenderChangeMode = False
        SenderNameFld = ""
        SenderEmailFld = ""


        intApopFlag = 0


        SaveBodyText = 0
        MailType = 0

        '   制御データ
        dbFileTypeFlag = 0
        intSleepTime = 0
        lngSendLimit = 0
        ' Defaults for the control data: a 5 reconnect interval, no sleep and a send limit of 0.
        intReconnectInterval = 5
        ' Default character position at which data lines are broken.
        intNewLinePosition = 76

        '設定項目の「整形式」対応 追加 Rev4.2.8
        CheckStatusQuo = False
        CheckMobile = False
        CheckRFC = False

        '登録データベースパスワード/UserID
        dbPassword = ""
        strFixedSubject = ""
        strFixedBody = ""
        ServerName = ""
        DatabaseName = ""
        dbUserID = ""

        ' Resets the authentication mode to 0, the same zero default used for the other mode flags
        ' here.
        AuthSystem = 0
    End Function

End Module
