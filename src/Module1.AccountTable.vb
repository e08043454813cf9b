' Loads one account's mail-sending settings from the ConnectRule table of a registration database
' into module-level globals, looking the account up by the name passed in. getAccountTableName
' first checks that regPRO.nbs exists in the data folder that SysFileType selects. It then opens
' an OLE DB connection built by setRegConnectionString and reads every matching row with a data
' reader. Each column is trimmed and copied into a global, empty values become fixed defaults, and
' stored passwords are decoded through Decrypt using the shared OrgPasswd and CryptFlag globals.
' The return value is 0 on success and -1 when the file is missing or any step throws, and callers
' read the results from the globals.
Imports System.Data.OleDb

Partial Module Module1

    '-----------------------------------------------------------
    Public Function getAccountTableName(ByRef tmpAccount As String) As Short
        ' Created before the Try so the Finally block can reach it on every exit, including the
        ' early returns taken before the connection is opened.
        Dim objConn As New OleDbConnection
        ' Stays 0 unless the settings-file check fails, and the success path returns this value.
        Dim result As Short = 0
        Dim msgText As String = ""
        ' Holds the stored text of whichever password is being decoded, and is reused for the
        ' SMTP, POP3 and database passwords.
        Dim inputStr As String = ""

        Try
            ' When SysFileType is 1 the file is looked for under strCommonAppDataPath, and
            ' otherwise under strAppDataPath. Either way a missing file shows an error box with
            ' the full path and returns -1 before any global is changed.
            If (SysFileType = 1) Then
                If System.IO.File.Exists(strCommonAppDataPath & "\regPRO.nbs") = False Then
                    result = -1
                    msgText = strCommonAppDataPath & "\regPRO.nbsファイルがありません。ご確認ください。"
                    MessageBox.Show(msgText, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Exit Function inside the Try still runs Finally, which calls Close on a
                    ' connection that was never opened; OleDbConnection.Close does not throw in
                    ' that state.
                    getAccountTableName = result
                    Exit Function
                Else
                    result = 0
                End If
            Else
                If System.IO.File.Exists(strAppDataPath & "\regPRO.nbs") = False Then
                    result = -1
                    msgText = strAppDataPath & "\regPRO.nbsファイルがありません。ご確認ください。"
                    MessageBox.Show(msgText, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    getAccountTableName = result
                    Exit Function
                Else
                    result = 0
                End If
            End If

            'レジストリデータベース
            objConn.ConnectionString = setRegConnectionString()

            ' If the connection string is rejected or the database cannot be opened, the outer
            ' Catch returns -1 without showing a message.
            objConn.Open()

            Dim objCmd As New OleDbCommand

            objCmd.Connection = objConn
            ' OLE DB binds parameters by position, so "@NicName" only labels the single ?
            ' placeholder. The account name is trimmed first, so " Sales " matches a stored
            ' NicName of "Sales".
            objCmd.CommandText = "SELECT * FROM ConnectRule WHERE NicName=?;"
            objCmd.Parameters.AddWithValue("@NicName", tmpAccount.Trim())
            Dim dr As Common.DbDataReader = objCmd.ExecuteReader()

            ' If no row matches, the loop body never runs, every global keeps its previous value,
            ' and the function still returns 0. If several rows match, each one overwrites the
            ' same globals, so the last row read wins.
            Do Until dr.Read = False

                ' Most columns follow this pattern: a DBNull turns into an empty string through
                ' ToString, which selects the default, and otherwise the trimmed text is stored.
                If String.IsNullOrEmpty(dr("NicName").ToString()) = True Then
                    strNicName = ""
                Else
                    strNicName = dr("NicName").ToString().Trim()
                End If

                ' DefaultSet is converted without an empty check, so a null there throws and the
                ' whole call returns -1.
                intDefaultSet = CShort(dr("DefaultSet"))

                If String.IsNullOrEmpty(dr("SMTPServerName").ToString()) = True Then
                    strSMTPServerName = ""
                Else
                    strSMTPServerName = dr("SMTPServerName").ToString().Trim()
                End If

                ' AuthSystem is compared as text. "1", "2" and "3" load SMTP credentials, "0"
                ' loads POP-before-SMTP settings, and "4" loads OAuth settings. Any other value
                ' matches no case and leaves these credential globals as they were.
                Select Case dr("AuthSystem").ToString()
                    Case CStr(1), CStr(2), CStr(3)
                        If String.IsNullOrEmpty(dr("SmtpAccount").ToString()) = True Then
                            strSmtpAccount = ""
                        Else
                            strSmtpAccount = dr("SmtpAccount").ToString().Trim()
                        End If
                        If String.IsNullOrEmpty(dr("SmtpPassword").ToString()) = True Then
                            strSmtpPassword = ""
                        Else
                            ' Decrypt takes its input as an argument, and this code reads the
                            ' decoded result from OrgPasswd afterwards. So OrgPasswd is cleared
                            ' and CryptFlag set to "Pass" before each call.
                            inputStr = ""
                            OrgPasswd = ""
                            CryptFlag = "Pass"
                            inputStr = dr("SmtpPassword").ToString().Trim()
                            Decrypt(inputStr)
                            strSmtpPassword = OrgPasswd
                        End If

                    Case CStr(0) 'POP Before SMTP
                        If String.IsNullOrEmpty(dr("POP3ServerName").ToString()) = True Then
                            strPOP3ServerName = ""
                        Else
                            strPOP3ServerName = dr("POP3ServerName").ToString().Trim()
                        End If
                        If String.IsNullOrEmpty(dr("Pop3Account").ToString()) = True Then
                            strPop3Account = ""
                        Else
                            strPop3Account = dr("Pop3Account").ToString().Trim()
                        End If
                        If String.IsNullOrEmpty(dr("Pop3Password").ToString()) = True Then
                            strPop3Password = ""
                        Else
                            inputStr = ""
                            OrgPasswd = ""
                            CryptFlag = "Pass"
                            inputStr = dr("Pop3Password").ToString().Trim()
                            Decrypt(inputStr)
                            strPop3Password = OrgPasswd
                        End If

                    Case CStr(4)
                        ' The access token is cleared on each OAuth load, while the refresh token
                        ' and its date are read from the row.
                        strAccessToken = ""
                        If String.IsNullOrEmpty(dr("SmtpAccount").ToString()) = True Then
                            strSmtpAccount = ""
                        Else
                            strSmtpAccount = dr("SmtpAccount").ToString().Trim()
                        End If
                        If String.IsNullOrEmpty(dr("OAuthProvider").ToString()) = True Then
                            strOAuthProviderCode = ""
                        Else
                            strOAuthProviderCode = dr("OAuthProvider").ToString().Trim()
                        End If

                        If String.IsNullOrEmpty(dr("RefreshToken").ToString()) = True Then
                            strRefreshToken = ""
                        Else
                            strRefreshToken = dr("RefreshToken").ToString().Trim()
                        End If

                        If String.IsNullOrEmpty(dr("TokenYMD").ToString()) = True Then
                            strTokenYMD = ""
                        Else
                            strTokenYMD = dr("TokenYMD").ToString().Trim()
                        End If

                End Select

                If String.IsNullOrEmpty(dr("Sender").ToString()) = True Then
                    strSenderName = ""
                Else
                    strSenderName = dr("Sender").ToString().Trim()
                End If
                ' Stores the sender name exactly as read from the row in a separate global;
                ' strFromAddressOrg below does the same for the from address.
                strSenderNameOrg = strSenderName

                If String.IsNullOrEmpty(dr("address").ToString()) = True Then
                    strFromAddress = ""
                Else
                    strFromAddress = dr("address").ToString().Trim()
                End If
                strFromAddressOrg = strFromAddress

                If String.IsNullOrEmpty(dr("ReplyAddress").ToString()) = True Then
                    ReplyAddress = ""
                Else
                    ReplyAddress = dr("ReplyAddress").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CCName").ToString()) = True Then
                    strCcName = ""
                Else
                    strCcName = dr("CCName").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CCEmail").ToString()) = True Then
                    strCcAddress = ""
                Else
                    strCcAddress = dr("CCEmail").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("BccAddress").ToString()) = True Then
                    BccAddress = ""
                Else
                    BccAddress = dr("BccAddress").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("SMTPPort").ToString()) = True Then
                    ' An empty port falls back to 25. Non-numeric text makes CInt throw, which
                    ' ends the call with -1.
                    SMTPPort = 25
                Else
                    SMTPPort = CInt(dr("SMTPPort").ToString().Trim())
                End If

                Try
                    ' CBool throws on a DBNull or on non-boolean text, so each of these three
                    ' flags is wrapped to fall back to False instead of aborting the whole load.
                    SslConnMode = CBool(dr("SSLConnect"))
                Catch ex As Exception
                    SslConnMode = False
                End Try

                Try
                    SslSendMode = CBool(dr("SMTPoverSSL"))
                Catch ex As Exception
                    SslSendMode = False
                End Try

                Try
                    blnOAuthConnect = CBool(dr("OAuthConnect"))
                Catch ex As Exception
                    blnOAuthConnect = False
                End Try


                If String.IsNullOrEmpty(dr("POP3Port").ToString()) = True Then
                    ' An empty POP3 port falls back to 110, and non-numeric text throws as with
                    ' the SMTP port.
                    POP3Port = 110
                Else
                    POP3Port = CInt(dr("POP3Port").ToString())
                End If

                If String.IsNullOrEmpty(dr("ReplyAddress").ToString()) = True Then
                    ReplyAddress = ""
                Else
                    ReplyAddress = dr("ReplyAddress").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("BccAddress").ToString()) = True Then
                    BccAddress = ""
                Else
                    BccAddress = dr("BccAddress").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("import").ToString()) = True Then
                    ' Numeric flags default to 0 when empty. Text that is not a number, or that
                    ' lies outside the Short range, makes CShort throw and the call returns -1.
                    importFlag = 0
                Else
                    importFlag = CShort(dr("import"))
                End If

                If String.IsNullOrEmpty(dr("memberFlag").ToString()) = True Then
                    sendMemberFlag = 0
                Else
                    sendMemberFlag = CShort(dr("memberFlag"))
                End If

                If String.IsNullOrEmpty(dr("MemberStr").ToString()) = True Then
                    memberText = ""
                Else
                    memberText = dr("MemberStr").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("MemberFormat").ToString()) = True Then
                    ' An empty MemberFormat yields the string "0".
                    MemberFormat = CStr(0)
                Else
                    MemberFormat = CStr(dr("MemberFormat"))
                End If

                If String.IsNullOrEmpty(dr("sendCheckClear").ToString()) = True Then
                    sendCheckFlag = 0
                Else
                    sendCheckFlag = CShort(dr("sendCheckClear"))
                End If

                If String.IsNullOrEmpty(dr("defTable").ToString()) = True Then
                    tableFileName = ""
                Else
                    ' The table and column names read from here on (defTable, CTable, CIDNo and
                    ' the other C-prefixed columns) are stored as trimmed text. Only refIDNo and
                    ' refTableName are changed later, depending on dbFileTypeFlag.
                    tableFileName = dr("defTable").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CTable").ToString()) = True Then
                    refTableName = ""
                Else
                    refTableName = dr("CTable").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CIDNo").ToString()) = True Then
                    refIDNo = ""
                Else
                    refIDNo = dr("CIDNo").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CSendCheck").ToString()) = True Then
                    refSendCheck = ""
                Else
                    refSendCheck = dr("CSendCheck").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CName").ToString()) = True Then
                    refName = ""
                Else
                    refName = dr("CName").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CEmail").ToString()) = True Then
                    refEmail = ""
                Else
                    refEmail = dr("CEmail").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CCompany").ToString()) = True Then
                    refCompany = ""
                Else
                    refCompany = dr("CCompany").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CDepartment").ToString()) = True Then
                    refDepartment = ""
                Else
                    refDepartment = dr("CDepartment").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CTitle").ToString()) = True Then
                    refTitle = ""
                Else
                    refTitle = dr("CTitle").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CTestSend").ToString()) = True Then
                    refTestSend = ""
                Else
                    refTestSend = dr("CTestSend").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CExclude").ToString()) = True Then
                    refExclude = ""
                Else
                    refExclude = dr("CExclude").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CReplyCheck").ToString()) = True Then
                    refReplyCheck = ""
                Else
                    refReplyCheck = dr("CReplyCheck").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("PersonalAttach").ToString()) = True Then
                    ' AttachSwitch defaults to 0 when PersonalAttach is empty. The three
                    ' attachment column names that follow are read whatever its value.
                    AttachSwitch = 0
                Else
                    AttachSwitch = CShort(dr("PersonalAttach"))
                End If

                If String.IsNullOrEmpty(dr("CAttach1").ToString()) = True Then
                    refAttach1 = ""
                Else
                    refAttach1 = dr("CAttach1").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CAttach2").ToString()) = True Then
                    refAttach2 = ""
                Else
                    refAttach2 = dr("CAttach2").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CAttach3").ToString()) = True Then
                    refAttach3 = ""
                Else
                    refAttach3 = dr("CAttach3").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("InsertNum").ToString()) = True Then
                    InsertFlag = 0
                Else
                    ' InsertFlag is converted from the column's text form, so numeric text such as
                    ' "3" becomes 3.
                    InsertFlag = CShort(dr("InsertNum").ToString())
                End If

                ' The loop bound is inclusive, so it reads iStr1 through iStr(InsertMax+1) into
                ' indexes 0 through InsertMax. For example, if InsertMax were 4, columns iStr1 to
                ' iStr5 and i_null1 to i_null5 must exist and refiStr and refiNull need five
                ' slots; otherwise the read throws and the call returns -1.
                For i As Short = 0 To InsertMax
                    If String.IsNullOrEmpty(dr("iStr" & CStr(i + 1)).ToString()) Or dr("iStr" & CStr(i + 1)).ToString() = "" Then
                        refiStr(i) = ""
                    Else
                        refiStr(i) = dr("iStr" & CStr(i + 1)).ToString().Trim()
                    End If

                    If String.IsNullOrEmpty(dr("i_null" & CStr(i + 1)).ToString()) = True Then
                        refiNull(i) = False
                    Else
                        refiNull(i) = CBool(dr("i_null" & CStr(i + 1)))
                    End If
                Next

                If String.IsNullOrEmpty(dr("wFlag").ToString()) = True Then
                    strWFlag = ""
                Else
                    strWFlag = dr("wFlag").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("wCol1").ToString()) = True Then
                    ' The five wCol columns fill strWCol(0) to (4) and the five wKey columns fill
                    ' strWKey(0) to (4), but only four wJoin columns fill strWJoin(0) to (3).
                    ' Those arrays must be at least that large.
                    strWCol(0) = ""
                Else
                    strWCol(0) = dr("wCol1").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wCol2").ToString()) = True Then
                    strWCol(1) = ""
                Else
                    strWCol(1) = dr("wCol2").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wCol3").ToString()) = True Then
                    strWCol(2) = ""
                Else
                    strWCol(2) = dr("wCol3").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wCol4").ToString()) = True Then
                    strWCol(3) = ""
                Else
                    strWCol(3) = dr("wCol4").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wCol5").ToString()) = True Then
                    strWCol(4) = ""
                Else
                    strWCol(4) = dr("wCol5").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("wKey1").ToString()) = True Then
                    strWKey(0) = ""
                Else
                    strWKey(0) = dr("wKey1").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wKey2").ToString()) = True Then
                    strWKey(1) = ""
                Else
                    strWKey(1) = dr("wKey2").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wKey3").ToString()) = True Then
                    strWKey(2) = ""
                Else
                    strWKey(2) = dr("wKey3").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wKey4").ToString()) = True Then
                    strWKey(3) = ""
                Else
                    strWKey(3) = dr("wKey4").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wKey5").ToString()) = True Then
                    strWKey(4) = ""
                Else
                    strWKey(4) = dr("wKey5").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("wJoin1").ToString()) = True Then
                    strWJoin(0) = ""
                Else
                    strWJoin(0) = dr("wJoin1").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wJoin2").ToString()) = True Then
                    strWJoin(1) = ""
                Else
                    strWJoin(1) = dr("wJoin2").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wJoin3").ToString()) = True Then
                    strWJoin(2) = ""
                Else
                    strWJoin(2) = dr("wJoin3").ToString().Trim()
                End If
                If String.IsNullOrEmpty(dr("wJoin4").ToString()) = True Then
                    strWJoin(3) = ""
                Else
                    strWJoin(3) = dr("wJoin4").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("wString").ToString()) = True Then
                    strWString = ""
                Else
                    strWString = dr("wString").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CcUse").ToString()) = True Then
                    CcMode = False
                Else
                    CcMode = CBool(dr("CcUse"))
                End If

                ' The CCName and CCEmail columns were already loaded into strCcName and
                ' strCcAddress above, and here they also fill CCNameFld and CCEmailFld.
                If String.IsNullOrEmpty(dr("CCName").ToString()) = True Then
                    CCNameFld = ""
                Else
                    CCNameFld = dr("CCName").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("CCEmail").ToString()) = True Then
                    CCEmailFld = ""
                Else
                    CCEmailFld = dr("CCEmail").ToString().Trim()
                End If

                ' The sender-override columns are read only when SpModeFlag is 1. Otherwise the
                ' four globals are reset, so values left from an earlier account do not carry
                ' over.
                If SpModeFlag = 1 Then
                    If String.IsNullOrEmpty(dr("SmtpOmit").ToString()) = True Then
                        SmtpOmitMode = False
                    Else
                        SmtpOmitMode = CBool(dr("SmtpOmit"))
                    End If

                    If String.IsNullOrEmpty(dr("SenderChange").ToString()) = True Then
                        SenderChangeMode = False
                    Else
                        SenderChangeMode = CBool(dr("SenderChange"))
                    End If


                    If String.IsNullOrEmpty(dr("SenderName").ToString()) = True Then
                        SenderNameFld = ""
                    Else
                        SenderNameFld = dr("SenderName").ToString().Trim()
                    End If

                    If String.IsNullOrEmpty(dr("SenderEmail").ToString()) = True Then
                        SenderEmailFld = ""
                    Else
                        SenderEmailFld = dr("SenderEmail").ToString().Trim()
                    End If


                Else
                    SmtpOmitMode = False
                    SenderChangeMode = False
                    SenderNameFld = ""
                    SenderEmailFld = ""
                End If


                If String.IsNullOrEmpty(dr("MailType").ToString()) = True Then
                    MailType = 0
                Else
                    MailType = CShort(dr("MailType"))
                End If

                If String.IsNullOrEmpty(dr("MailCharacter").ToString()) = True Then
                    ' An empty MailCharacter falls back to MAIL_CHARACTER_CODE, and the code page
                    ' is resolved from whichever charset name results.
                    CharCode = MAIL_CHARACTER_CODE
                Else
                    CharCode = CStr(dr("MailCharacter"))
                End If
                CodePage = GetCodePage(CharCode)

                ' Only MAIL_CHARACTER_CODE, "us-ascii", "hz-gb-2312" and "utf-7" give "7bit".
                ' Every other name, whether listed or not, gives "8bit"; for example "utf-8" and
                ' an unknown name both end up as "8bit".
                Select Case CharCode
                    Case MAIL_CHARACTER_CODE, "us-ascii", "hz-gb-2312" '日本語(JIS)("iso-2022-jp"), 英語("us-ascii")
                        CTEncoding = "7bit"

                    Case "euc-jp", "windows-874", "windows-1256", "gb2312", "big5", "Windows-1252", "ISO-8859-1", "iso-8859-2", "windows-1250", "euc-kr", "ks_c_5601-1987" '日本語(EUC)("euc-jp")
                        CTEncoding = "8bit"

                    Case "utf-7" 'Unicode (UTF-7)
                        CTEncoding = "7bit"

                    Case "utf-8" 'Unicode (UTF-8)
                        CTEncoding = "8bit"

                    Case Else
                        CTEncoding = "8bit"
                End Select


                If String.IsNullOrEmpty(dr("Title").ToString()) = True Then
                    TitleFlg = False
                Else
                    TitleFlg = CBool(dr("Title"))
                End If

                ' APOP and BodySave are converted with no empty check, so a null in either one
                ' throws and the call returns -1.
                intApopFlag = CShort(dr("APOP"))
                SaveBodyText = CShort(dr("BodySave"))

                ' MailType is converted again here without an empty check. A null in that column
                ' therefore throws and returns -1, even though the earlier read would have stored
                ' 0.
                MailType = CShort(dr("MailType"))

                If String.IsNullOrEmpty(dr("dbFileType").ToString()) = True Then
                    dbFileTypeFlag = 0
                Else
                    ' dbFileType is converted from its text form, and an empty value gives 0.
                    dbFileTypeFlag = CShort((dr("dbFileType")).ToString())
                End If

                ' For database types 10 and 11 the ID column name is bracketed, so "CustID"
                ' becomes "[CustID]". Because refIDNo is re-read from the row each time, the
                ' brackets are never doubled.
                If dbFileTypeFlag = 10 Or dbFileTypeFlag = 11 Then      'SQL Server or Oracle
                    refIDNo = "[" & refIDNo & "]"
                End If

                If String.IsNullOrEmpty(dr("SleepTime").ToString()) = True Then
                    ' An empty sleep time and an empty send limit both default to 0.
                    intSleepTime = 0
                Else
                    intSleepTime = CShort((dr("SleepTime")).ToString())
                End If

                If String.IsNullOrEmpty(dr("SendLimit").ToString()) = True Then
                    lngSendLimit = 0
                Else
                    lngSendLimit = CInt(dr("SendLimit"))
                End If

                If String.IsNullOrEmpty(dr("ReconnectInterval").ToString()) = True Then
                    ' An empty reconnect interval defaults to 5, and an empty line-break position
                    ' defaults to 76.
                    intReconnectInterval = 5
                Else
                    intReconnectInterval = CInt(dr("ReconnectInterval"))
                End If

                If String.IsNullOrEmpty(dr("NewLinePosition").ToString()) = True Then
                    intNewLinePosition = 76
                Else
                    intNewLinePosition = CInt(dr("NewLinePosition"))
                End If

                If String.IsNullOrEmpty(dr("CheckStatusQuo").ToString()) = True Then
                    ' CStr(False) gives the text "False", so these three check settings always
                    ' hold strings: either "False" or the column's own text form.
                    CheckStatusQuo = CStr(False)
                Else
                    CheckStatusQuo = CStr(dr("CheckStatusQuo"))
                End If

                If String.IsNullOrEmpty(dr("CheckMobile").ToString()) = True Then
                    CheckMobile = CStr(False)
                Else
                    CheckMobile = CStr(dr("CheckMobile"))
                End If

                If String.IsNullOrEmpty(dr("CheckRFC").ToString()) = True Then
                    CheckRFC = CStr(False)
                Else
                    CheckRFC = CStr(dr("CheckRFC"))
                End If

                ' The database password is decoded the same way as the mail passwords, through
                ' OrgPasswd after Decrypt.
                If String.IsNullOrEmpty(dr("dbPassword").ToString()) = True Then
                    dbPassword = ""
                Else
                    inputStr = ""
                    OrgPasswd = ""
                    CryptFlag = "Pass"
                    inputStr = dr("dbPassword").ToString().Trim()
                    Decrypt(inputStr)
                    dbPassword = OrgPasswd
                End If

                ' An empty privacy level defaults to 2, and non-numeric text throws.
                If String.IsNullOrEmpty(dr("PrivacyLevel").ToString()) Or dr("PrivacyLevel").ToString() = "" Then
                    refPrivacyLevel = CInt(2)
                Else
                    refPrivacyLevel = CInt(dr("PrivacyLevel").ToString())
                End If

                ' The fixed subject and body are trimmed at both ends, so leading or trailing
                ' blank lines stored in FixedBody are dropped.
                If String.IsNullOrEmpty(dr("FixedSubject").ToString()) Or dr("FixedSubject").ToString() = "" Then
                    strFixedSubject = ""
                Else
                    strFixedSubject = dr("FixedSubject").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("FixedBody").ToString()) Or dr("FixedBody").ToString() = "" Then
                    strFixedBody = ""
                Else
                    strFixedBody = dr("FixedBody").ToString().Trim()
                End If

                ' The server, database and user names are stored trimmed for use with the data
                ' source selected by dbFileTypeFlag.
                If String.IsNullOrEmpty(dr("ServerName").ToString()) = True Then
                    ServerName = ""
                Else
                    ServerName = dr("ServerName").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("DatabaseName").ToString()) = True Then
                    DatabaseName = ""
                Else
                    DatabaseName = dr("DatabaseName").ToString().Trim()
                End If

                If String.IsNullOrEmpty(dr("dbUserID").ToString()) = True Then
                    dbUserID = ""
                Else
                    dbUserID = dr("dbUserID").ToString().Trim()
                End If

                ' AuthSystem is stored as a number only here, after the text comparison above.
                ' Non-numeric text throws and returns -1.
                AuthSystem = CShort(dr("AuthSystem").ToString())

                ' For types 10 and 11 the table name is wrapped in brackets with a trailing $, so
                ' "Members" becomes "[Members$]". Like refIDNo, it is re-read from the row first,
                ' so the wrapping is applied once per row.
                If dbFileTypeFlag = 10 Or dbFileTypeFlag = 11 Then
                    refTableName = "[" & refTableName & "$]"
                End If

            Loop

            ' The reader is closed on the success path before the connection is closed in Finally.
            dr.Close()

            ' Returns 0 here, because result is set to -1 only on the early exits for a missing
            ' file.
            getAccountTableName = result
            Exit Function

        Catch ex As Exception
            ' Any exception returns -1 without a message, so the caller cannot tell which column
            ' or conversion failed. Globals already assigned from the row keep their new values.
            getAccountTableName = -1
        Finally
            ' Runs on every exit path, including the early returns for a missing settings file.
            If Not IsNothing(objConn) Then
                objConn.Close()
            End If

        End Try
    End Function


End Module
