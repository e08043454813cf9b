' Fills the connection-rule form when it loads. First it gathers the twenty numbered combo boxes
' and check boxes into arrays, clears the shared OAuth token variables and fills the OAuth
' provider list. It then opens the OLE DB settings store and copies the ConnectRule row whose
' NicName matches targetNicName into the form's controls, turning stored passwords back into plain
' text through CryptFlag, Decrypt and OrgPasswd. When no name is set, it puts in default ports,
' authentication and character set instead. After the connection closes, it derives the database
' type label from dbFileType, runs the form's helper routines in a fixed order so they see the
' loaded values, and sets visibility, edit lock and tool tips.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Auth.OAuth2.Flows


Partial Friend Class FConnectRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once as the form's Load handler, so every control it fills must already exist, and the
    ''' routines called at the end depend on the values it sets. ds holds the single table
    ''' T_ConnRule filled by the adapter, and dr walks its rows.
    ''' </summary>
    Private Sub FConnectRule_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '*** 20140410 Add for iniファイル文字コード ***↓
        Dim ds As New DataSet("T_ConnRule")
        Dim dr As DataRow
        Dim da As OleDbDataAdapter
        Dim OleCon As New OleDbConnection
        Dim Cmd As New OleDbCommand


        ' Puts the twenty combo boxes into an indexed array so the loop over the stored iStr
        ' columns can reach them by number. Index i pairs with column iStr(i+1), so ComboBox0
        ' shows iStr1 and ComboBox19 shows iStr20.
        iStrs = New System.Windows.Forms.ComboBox(19) {}
        iStrs(0) = ComboBox0
        iStrs(1) = ComboBox1
        iStrs(2) = ComboBox2
        iStrs(3) = ComboBox3
        iStrs(4) = ComboBox4
        iStrs(5) = ComboBox5
        iStrs(6) = ComboBox6
        iStrs(7) = ComboBox7
        iStrs(8) = ComboBox8
        iStrs(9) = ComboBox9
        iStrs(10) = ComboBox10
        iStrs(11) = ComboBox11
        iStrs(12) = ComboBox12
        iStrs(13) = ComboBox13
        iStrs(14) = ComboBox14
        iStrs(15) = ComboBox15
        iStrs(16) = ComboBox16
        iStrs(17) = ComboBox17
        iStrs(18) = ComboBox18
        iStrs(19) = ComboBox19

        ' The check boxes use the same pairing: i_nulls(i) shows column i_null(i+1). Both arrays
        ' are built before the Try block, so they exist even when the read fails.
        i_nulls = New System.Windows.Forms.CheckBox(19) {}
        i_nulls(0) = CheckBox0
        i_nulls(1) = CheckBox1
        i_nulls(2) = CheckBox2
        i_nulls(3) = CheckBox3
        i_nulls(4) = CheckBox4
        i_nulls(5) = CheckBox5
        i_nulls(6) = CheckBox6
        i_nulls(7) = CheckBox7
        i_nulls(8) = CheckBox8
        i_nulls(9) = CheckBox9
        i_nulls(10) = CheckBox10
        i_nulls(11) = CheckBox11
        i_nulls(12) = CheckBox12
        i_nulls(13) = CheckBox13
        i_nulls(14) = CheckBox14
        i_nulls(15) = CheckBox15
        i_nulls(16) = CheckBox16
        i_nulls(17) = CheckBox17
        i_nulls(18) = CheckBox18
        i_nulls(19) = CheckBox19
        '*** 20140410 Add for iniファイル文字コード ***↑

        'グローバル変数の初期化
        strOAuthProviderCode = ""
        ' These shared variables are cleared before any row is read, so a token or date from a
        ' rule opened earlier does not carry over. strRefreshToken and strTokenYMD are set again
        ' below only when the row holds a value. strOAuthProviderCode is always reassigned from
        ' the combo inside the row loop.
        strAccessToken = ""
        strRefreshToken = ""
        strAuthorizeCode = ""
        strTokenYMD = ""

        'CmbOAuthProviderの初期化
        Call setOAuthProvider()

        ' setOAuthProvider runs before the Try block, so cmbOAuthProvider already has its items
        ' when the row's OAuthProvider value is assigned to SelectedValue below.
        Try
            ' The connection string comes from setRegConnectionString. The Finally block closes
            ' this connection whether the read succeeds or throws.
            OleCon.ConnectionString = setRegConnectionString()
            Cmd.Connection = OleCon
            OleCon.Open()

            ' ClearDataText and SetMailChar run before any row is read. A control the row does not
            ' set, and every such control when no row matches, keeps whatever these calls leave in
            ' it.
            ClearDataText()
            SetMailChar()

            '*** 20140127 Add for 送信設定が存在しない場合はReadしない ***↓
            targetNicName = Replace(targetNicName, "'", "''")
            ' The single-quote doubling just above turns a name such as ab'c into ab''c, so it
            ' sits inside the SQL literal as one quote. It rewrites targetNicName itself, so any
            ' later reader of that variable sees the doubled form. An empty name skips the query
            ' and takes the defaults branch.
            If targetNicName <> "" Then
                '送信設定の読込み
                Dim SQL_defaultSel As String = "SELECT * FROM ConnectRule WHERE NicName='" & targetNicName & "';"
                da = New OleDbDataAdapter(SQL_defaultSel, OleCon)
                ' Fill builds the T_ConnRule table in ds from the SELECT * result. Every column
                ' name read below must exist in ConnectRule, otherwise the indexer throws and
                ' control jumps to the Catch.
                da.Fill(ds, "T_ConnRule")
                ' If no row matches, the loop body never runs and the controls keep their cleared
                ' values. If several rows match, each row overwrites the same controls and the
                ' last one wins.
                For Each dr In ds.Tables("T_ConnRule").Rows
                    ' In open mode 2 the suffix のコピー is appended to the loaded name, so the form
                    ' shows a name that differs from the source rule while every other field is
                    ' copied from it.
                    If OpenModeFlag = 2 Then
                        NicName.Text = dr("NicName") & "のコピー"
                    Else
                        NicName.Text = dr("NicName")
                    End If

                    '認証方式がNULLの場合はRelayに変更する
                    If IsDBNull(dr("AuthSystem")) Then
                        ' A null authentication code is treated as 0 and selects Option17, the
                        ' same button chosen for code 0 and for any unknown code.
                        AuthSystem.Text = CStr(0)
                        Option17.Checked = True

                    Else
                        ' The stored code stays in the AuthSystem text box and is mirrored to one
                        ' option button: 0 gives Option17, 1 Option15, 2 Option16, 3 Option14 and
                        ' 4 Option18. Only code 4 also enables SSLSend here. An unknown code such
                        ' as 7 keeps its text but shows Option17.
                        AuthSystem.Text = dr("AuthSystem")
                        '認証方式の設定
                        Select Case AuthSystem.Text
                            Case CStr(0)
                                Option17.Checked = True

                            Case CStr(1)
                                Option15.Checked = True

                            Case CStr(2)
                                Option16.Checked = True

                            Case CStr(3)
                                Option14.Checked = True

                            Case CStr(4)
                                Option18.Checked = True
                                SSLSend.Enabled = True

                            Case Else
                                Option17.Checked = True
                        End Select
                    End If


                    ' Text columns follow one pattern: a null becomes an empty string, otherwise
                    ' the value is assigned to Text through implicit conversion.
                    If IsDBNull(dr("SMTPServerName")) Then
                        SMTPServerName.Text = ""
                    Else
                        SMTPServerName.Text = dr("SMTPServerName")
                    End If

                    If IsDBNull(dr("SmtpAccount")) Then
                        SmtpAccount.Text = ""
                    Else
                        SmtpAccount.Text = dr("SmtpAccount")
                    End If

                    'Smtpパスワード
                    If Not IsDBNull(dr("SmtpPassword")) Then
                        CryptFlag = "Pass"
                        ' Each encrypted column is handled the same way. CryptFlag is set to Pass,
                        ' Decrypt is called on the stored text, and the plain value is read back
                        ' from OrgPasswd straight after, so these three steps must stay in this
                        ' order. When the column is null, the password box is left as it was.
                        Call Decrypt(CStr(dr("SmtpPassword")))
                        SmtpPassword.Text = OrgPasswd
                        '*** 20140525 Update for Hostデータ暗号化 ***↓
                    End If

                    ' Boolean columns such as SSLConnect are compared with True without the null
                    ' test used for the text columns, so the row needs a value in each of them.
                    If dr("SSLConnect") = True Then
                        SSLConn.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        SSLConn.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    ' SSLSend's check state comes from SMTPoverSSL regardless of whether the box
                    ' is enabled; only authentication code 4 enables it in this loop.
                    If dr("SMTPoverSSL") = True Then
                        SSLSend.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        SSLSend.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If Not IsDBNull(dr("POP3ServerName")) Then
                        POP3ServerName.Text = dr("POP3ServerName")
                    End If
                    If Not IsDBNull(dr("Pop3Account")) Then
                        Pop3Account.Text = dr("Pop3Account")
                    End If
                    If Not IsDBNull(dr("Pop3Password")) Then
                        CryptFlag = "Pass"
                        Call Decrypt(CStr(dr("Pop3Password")))
                        Pop3Password.Text = OrgPasswd
                    End If

                    If IsDBNull(dr("Sender")) Then
                        Sender.Text = ""
                    Else
                        Sender.Text = dr("Sender")
                    End If


                    ' A null POP3 port falls back to 110.
                    If IsDBNull(dr("POP3Port")) Then
                        POP3Port.Text = "110"
                    Else
                        POP3Port.Text = dr("POP3Port")
                    End If

                    ' A null SMTP port is chosen from the authentication code loaded above: 25 for
                    ' code 0, otherwise 587. For example, AuthSystem 2 with no stored port shows
                    ' 587. This only works because AuthSystem is filled first.
                    If IsDBNull(dr("SMTPPort")) Then
                        If AuthSystem.Text = 0 Then
                            SMTPPort.Text = "25"
                        Else
                            SMTPPort.Text = "587"
                        End If
                    Else
                        SMTPPort.Text = dr("SMTPPort")
                    End If

                    If IsDBNull(dr("address")) Then
                        address.Text = ""
                    Else
                        address.Text = dr("address")
                    End If

                    If IsDBNull(dr("ReplyAddress")) Then
                        ReplyAddress.Text = ""
                    Else
                        ReplyAddress.Text = dr("ReplyAddress")
                    End If

                    If IsDBNull(dr("BccAddress")) Then
                        BccAddress.Text = ""
                    Else
                        BccAddress.Text = dr("BccAddress")
                    End If

                    If dr("import") = True Then
                        importFlag.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        importFlag.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If dr("memberFlag") = True Then
                        memberFlag.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        memberFlag.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If


                    If IsDBNull(dr("MemberStr")) Then
                        MemberStr.Text = ""
                    Else
                        MemberStr.Text = dr("MemberStr")
                    End If

                    ' A null member format becomes 0.
                    If IsDBNull(dr("MemberFormat")) Then
                        MemberFormat.Text = CStr(0)
                    Else
                        MemberFormat.Text = dr("MemberFormat")
                    End If


                    ' When sendCheckClear is on, the three interval controls are enabled and the
                    ' two text boxes get the enabled colour. When it is off, they are disabled,
                    ' given the other colour and reset. The SendLimit, ReconnectInterval and
                    ' CheckInterval columns read further down overwrite these reset values, so
                    ' only the Enabled and colour settings from this block remain.
                    If dr("sendCheckClear") = True Then
                        sendCheckClear.CheckState = System.Windows.Forms.CheckState.Checked
                        CheckInterval.Enabled = True
                        SendLimitValue.Enabled = True
                        ReconnectInterval.Enabled = True
                        '*** 20140428 Update for ReadOnly未チェック時にも色はreadOnly ***↓
                        SendLimitValue.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                        ' The enabled and disabled branches use two different system colour values
                        ' through FromOle, so a change to Enabled in either branch should be
                        ' matched by its colour.
                        ReconnectInterval.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                        '*** 20140428 Update for ReadOnly未チェック時にも色はreadOnly ***↑
                    Else
                        sendCheckClear.CheckState = System.Windows.Forms.CheckState.Unchecked
                        CheckInterval.CheckState = System.Windows.Forms.CheckState.Unchecked
                        CheckInterval.Enabled = False
                        ' Reset values for the disabled state are a limit of 0 and a reconnect
                        ' interval of 30, the same values used below when those columns are null.
                        SendLimitValue.Text = "0"
                        SendLimitValue.Enabled = False
                        '*** 20140210 Update for ReadOnlyだと枠はgray、背景は白のAPI色を再現 ***↓
                        SendLimitValue.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                        '*** 20140210 Update for ReadOnlyだと枠はgray、背景は白のAPI色を再現 ***↑
                        ReconnectInterval.Text = 30
                        ReconnectInterval.Enabled = False
                        '*** 20140210 Update for ReadOnlyだと枠はgray、背景は白のAPI色を再現 ***↓
                        ReconnectInterval.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                        '*** 20140210 Update for ReadOnlyだと枠はgray、背景は白のAPI色を再現 ***↑
                    End If

                    ' dbFileType is kept as text here and turned into the DatabaseType label after
                    ' the connection has closed.
                    If IsDBNull(dr("dbFileType")) Then
                        dbFileType.Text = ""
                    Else
                        dbFileType.Text = dr("dbFileType")
                    End If

                    If IsDBNull(dr("defTable")) Then
                        defTable.Text = ""
                    Else
                        defTable.Text = dr("defTable")
                    End If

                    If IsDBNull(dr("ServerName")) Then
                        defServerName.Text = ""
                    Else
                        defServerName.Text = dr("ServerName")
                    End If

                    If IsDBNull(dr("DatabaseName")) Then
                        defDatabaseName.Text = ""
                    Else
                        defDatabaseName.Text = dr("DatabaseName")
                    End If

                    If IsDBNull(dr("dbUserID")) Then
                        dbUserID.Text = ""
                    Else
                        dbUserID.Text = dr("dbUserID")
                    End If

                    If Not IsDBNull(dr("dbPassword")) Then
                        CryptFlag = "Pass"
                        Call Decrypt(CStr(dr("dbPassword")))
                        dbPasswd.Text = OrgPasswd
                    End If

                    If IsDBNull(dr("CTable")) Then
                        CTable.Text = ""
                    Else
                        CTable.Text = dr("CTable")
                    End If

                    If IsDBNull(dr("CIDNo")) Then
                        CIDNo.Text = ""
                    Else
                        CIDNo.Text = dr("CIDNo")
                    End If

                    If IsDBNull(dr("CSendCheck")) Then
                        CSendCheck.Text = ""
                    Else
                        CSendCheck.Text = dr("CSendCheck")
                    End If

                    If IsDBNull(dr("CName")) Then
                        CName.Text = ""
                    Else
                        CName.Text = dr("CName")
                    End If

                    If IsDBNull(dr("CEmail")) Then
                        CEmail.Text = ""
                    Else
                        CEmail.Text = dr("CEmail")
                    End If

                    If IsDBNull(dr("CCompany")) Then
                        CCompany.Text = ""
                    Else
                        CCompany.Text = dr("CCompany")
                    End If

                    If IsDBNull(dr("CDepartment")) Then
                        CDepartment.Text = ""
                    Else
                        CDepartment.Text = dr("CDepartment")
                    End If

                    If IsDBNull(dr("CTitle")) Then
                        CTitle.Text = ""
                    Else
                        CTitle.Text = dr("CTitle")
                    End If

                    If IsDBNull(dr("CTestSend")) Then
                        CTestSend.Text = ""
                    Else
                        CTestSend.Text = dr("CTestSend")
                    End If

                    If IsDBNull(dr("CExclude")) Then
                        CExclude.Text = ""
                    Else
                        CExclude.Text = dr("CExclude")
                    End If

                    If IsDBNull(dr("CReplyCheck")) Then
                        CReplyCheck.Text = ""
                    Else
                        CReplyCheck.Text = dr("CReplyCheck")
                    End If

                    If dr("PersonalAttach") = True Then
                        PersonalAttach.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        PersonalAttach.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If IsDBNull(dr("CAttach1")) Then
                        CAttach1.Text = ""
                    Else
                        CAttach1.Text = dr("CAttach1")
                    End If

                    If IsDBNull(dr("CAttach2")) Then
                        CAttach2.Text = ""
                    Else
                        CAttach2.Text = dr("CAttach2")
                    End If

                    If IsDBNull(dr("CAttach3")) Then
                        CAttach3.Text = ""
                    Else
                        CAttach3.Text = dr("CAttach3")
                    End If

                    '*** 20140410 Update for iniファイル文字コード ***↓
                    For i As Short = 0 To InsertMax
                        ' The loop runs from 0 to InsertMax, so InsertMax must not exceed 19, the
                        ' last index of both arrays. The row also needs columns iStr1 to
                        ' iStr(InsertMax+1) and the matching i_null columns. For i = 2 it reads
                        ' iStr3 into ComboBox2 and i_null3 into CheckBox2.
                        If IsDBNull(dr("iStr" & CStr(i + 1))) Then
                            iStrs(i).Text = ""
                        Else
                            iStrs(i).Text = dr("iStr" & CStr(i + 1))
                        End If

                        If dr("i_null" & CStr(i + 1)) = True Then
                            i_nulls(i).CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            i_nulls(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                    Next
                    '*** 20140410 Update for iniファイル文字コード ***↑

                    If IsDBNull(dr("InsertNum")) Then
                        ' A null InsertNum counts as 0.
                        InsertFlag.Text = "0"
                    Else
                        InsertFlag.Text = dr("InsertNum")
                    End If

                    ' Insert_Button is enabled unless InsertFlag is exactly "0"; a stored 3, or
                    ' any other text, enables it.
                    If InsertFlag.Text = "0" Then
                        Insert_Button.Enabled = False
                    Else
                        Insert_Button.Enabled = True
                    End If


                    If dr("Title") = True Then
                        chkTitle.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkTitle.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If dr("APOP") = True Then
                        APOP.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        APOP.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If dr("BodySave") = True Then
                        SaveText.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        SaveText.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If


                    If dr("MailType") = True Then
                        MailBodyType.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        MailBodyType.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If IsDBNull(dr("MailCharacter")) Then
                        ' A null character set falls back to iso-2022-jp, the same default that
                        ' the no-rule branch sets.
                        MailCharCode.Text = "iso-2022-jp"
                    Else
                        MailCharCode.Text = dr("MailCharacter")
                    End If

                    If IsDBNull(dr("SendLimit")) Then
                        SendLimitValue.Text = "0"
                    Else
                        ' SendLimit and ReconnectInterval are read after the sendCheckClear block,
                        ' so stored values replace the reset values set there. A null gives 0 and
                        ' 30.
                        SendLimitValue.Text = dr("SendLimit").ToString
                    End If

                    If IsDBNull(dr("ReconnectInterval")) Then
                        ReconnectInterval.Text = "30"
                    Else
                        ReconnectInterval.Text = dr("ReconnectInterval").ToString
                    End If

                    If IsDBNull(dr("SleepTime")) Then
                        ' TrackBar1 takes the stored SleepTime directly. A value outside the track
                        ' bar's Minimum to Maximum range makes the Value setter throw, which lands
                        ' in the Catch.
                        TrackBar1.Value = 0
                    Else
                        TrackBar1.Value = dr("SleepTime")
                    End If

                    If IsDBNull(dr("NewLinePosition")) Then
                        ' A null line-wrap position falls back to 76.
                        NewLinePosition.Text = "76"
                    Else
                        NewLinePosition.Text = dr("NewLinePosition").ToString
                    End If

                    If dr("CheckStatusQuo") = True Then
                        CheckStatusQuo.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        CheckStatusQuo.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If dr("CheckMobile") = True Then
                        CheckMobile.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        CheckMobile.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If dr("CheckRFC") = True Then
                        CheckRFC.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        CheckRFC.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    ' The stored CheckInterval state replaces the unchecked state set when
                    ' sendCheckClear is off, though in that case the box stays disabled.
                    If dr("CheckInterval") = True Then
                        CheckInterval.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        CheckInterval.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If


                    '*** 20170809 Add for 環境依存文字対応 ***↓
                    If IsDBNull(dr("PrivacyLevel")) Then
                        ' Privacy level works like the authentication code. A null becomes 2;
                        ' stored 1, 2 and 3 select RadioButton1, RadioButton2 and RadioButton3;
                        ' any other value keeps its text but selects RadioButton2.
                        txtPrivacyLevel.Text = CStr(2)
                        RadioButton2.Checked = True
                    Else
                        txtPrivacyLevel.Text = dr("PrivacyLevel")
                        Select Case txtPrivacyLevel.Text
                            Case CStr(1)
                                RadioButton1.Checked = True
                            Case CStr(2)
                                RadioButton2.Checked = True
                            Case CStr(3)
                                RadioButton3.Checked = True
                            Case Else
                                RadioButton2.Checked = True
                        End Select
                    End If
                    '*** 20170809 Add for 環境依存文字対応 ***↑

                    'OAuthプロバイダ
                    If IsDBNull(dr("OAuthProvider")) Then
                    Else
                        If dr("OAuthProvider") <> "" Then
                            ' Val reads the leading number of the stored text, so "3" and "3x"
                            ' both select the list item whose value is 3. An empty string leaves
                            ' the current selection untouched.
                            cmbOAuthProvider.SelectedValue = CInt(Val(dr("OAuthProvider")))
                        End If
                    End If
                    ' strOAuthProviderCode takes whatever the combo holds at this point, which is
                    ' the list's existing selection when the column is null or empty.
                    strOAuthProviderCode = cmbOAuthProvider.SelectedValue

                    'リフレッシュトークン
                    If IsDBNull(dr("RefreshToken")) Then
                        txtRefreshToken.Text = ""
                    Else
                        strRefreshToken = dr("RefreshToken")
                        ' The refresh token and its date go both to the shared variables and to
                        ' the display controls. When a column is null, only the control is cleared
                        ' and the shared variable keeps the empty value set at the start.
                        txtRefreshToken.Text = strRefreshToken
                    End If

                    '取得年月日
                    If IsDBNull(dr("TokenYMD")) Then
                        lblTokenYMD.Text = ""
                    Else
                        strTokenYMD = dr("TokenYMD")
                        lblTokenYMD.Text = strTokenYMD
                    End If

                    '編集ロックパスワード
                    If Not IsDBNull(dr("EditLockPwd")) Then
                        CryptFlag = "Pass"
                        Call Decrypt(CStr(dr("EditLockPwd")))
                        ' The decrypted edit-lock password decides, after loading, whether
                        ' EditLock is called with 1 or 0.
                        EditLockPass.Text = OrgPasswd
                        '*** 20140525 Update for Hostデータ暗号化 ***↑
                    Else
                        EditLockPass.Text = ""
                    End If

                    '*** 20120528 Add for 固定件名、本文追加 ***
                    If IsDBNull(dr("FixedSubject")) Then
                        SubjectText.Text = ""
                    Else
                        SubjectText.Text = dr("FixedSubject")
                    End If

                    If IsDBNull(dr("FixedBody")) Then
                        BodyText.Text = ""
                    Else
                        BodyText.Text = dr("FixedBody")
                    End If

                    If IsDBNull(dr("wFlag")) Then
                        ' wFlag defaults to 0, and its text later selects wOption1, wOption2 or
                        ' wOption3.
                        wFlag.Text = CStr(0)
                    Else
                        wFlag.Text = dr("wFlag").ToString
                    End If

                    If IsDBNull(dr("wCol1")) Then
                        wCol1.Text = ""
                    Else
                        wCol1.Text = dr("wCol1").ToString
                    End If

                    If IsDBNull(dr("wCol2")) Then
                        wCol2.Text = ""
                    Else
                        wCol2.Text = dr("wCol2").ToString
                    End If

                    If IsDBNull(dr("wCol3")) Then
                        wCol3.Text = ""
                    Else
                        wCol3.Text = dr("wCol3").ToString
                    End If

                    If IsDBNull(dr("wCol4")) Then
                        wCol4.Text = ""
                    Else
                        wCol4.Text = dr("wCol4").ToString
                    End If

                    If IsDBNull(dr("wCol5")) Then
                        wCol5.Text = ""
                    Else
                        wCol5.Text = dr("wCol5").ToString
                    End If

                    If IsDBNull(dr("wKey1")) Then
                        wKey1.Text = ""
                    Else
                        wKey1.Text = dr("wKey1").ToString
                    End If

                    If IsDBNull(dr("wKey2")) Then
                        wKey2.Text = ""
                    Else
                        wKey2.Text = dr("wKey2").ToString
                    End If

                    If IsDBNull(dr("wKey3")) Then
                        wKey3.Text = ""
                    Else
                        wKey3.Text = dr("wKey3").ToString
                    End If

                    If IsDBNull(dr("wKey4")) Then
                        wKey4.Text = ""
                    Else
                        wKey4.Text = dr("wKey4").ToString
                    End If

                    If IsDBNull(dr("wKey5")) Then
                        wKey5.Text = ""
                    Else
                        wKey5.Text = dr("wKey5").ToString
                    End If

                    If IsDBNull(dr("wJoin1")) Then
                        wJoin1.Text = ""
                    Else
                        wJoin1.Text = dr("wJoin1").ToString
                    End If

                    If IsDBNull(dr("wJoin2")) Then
                        wJoin2.Text = ""
                    Else
                        wJoin2.Text = dr("wJoin2").ToString
                    End If

                    If IsDBNull(dr("wJoin3")) Then
                        wJoin3.Text = ""
                    Else
                        wJoin3.Text = dr("wJoin3").ToString
                    End If

                    If IsDBNull(dr("wJoin4")) Then
                        wJoin4.Text = ""
                    Else
                        wJoin4.Text = dr("wJoin4").ToString
                    End If

                    If IsDBNull(dr("wString")) Then
                        wString.Text = ""
                    Else
                        wString.Text = dr("wString").ToString
                    End If

                    '*** 20120706 Add for CC設定 ***
                    If dr("CcUse") = True Then
                        CcUse.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        CcUse.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    If IsDBNull(dr("CCName")) Then
                        CCName.Text = ""
                    Else
                        CCName.Text = dr("CCName").ToString
                    End If

                    If IsDBNull(dr("CCEmail")) Then
                        CCEmail.Text = ""
                    Else
                        CCEmail.Text = dr("CCEmail").ToString
                    End If

                    '*** 20121124 Add for SmtpOmitフラグ追加 ***↓
                    '*** 20130223 Update for フラグ新規作成 SmtpOmit and SenderChange ***↓
                    If SpModeFlag = 1 Then  'スペシャルモード機能
                        ' The SmtpOmit and SenderChange flags and the sender fields are loaded
                        ' only when SpModeFlag is 1. In any other mode they are reset whatever the
                        ' row holds, which matches these controls being hidden below.
                        If dr("SmtpOmit") = True Then
                            SmtpOmit.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            SmtpOmit.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If

                        If dr("SenderChange") = True Then
                            SenderChange.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            SenderChange.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If

                        If IsDBNull(dr("SenderName")) Then
                            SenderName.Text = ""
                        Else
                            SenderName.Text = dr("SenderName").ToString
                        End If

                        If IsDBNull(dr("SenderEmail")) Then
                            SenderEmail.Text = ""
                        Else
                            SenderEmail.Text = dr("SenderEmail").ToString
                        End If
                    Else
                        SmtpOmit.CheckState = System.Windows.Forms.CheckState.Unchecked
                        SenderChange.CheckState = System.Windows.Forms.CheckState.Unchecked
                        SenderName.Text = ""
                        SenderEmail.Text = ""
                    End If
                    '*** 20130223 Update for フラグ新規作成 SmtpOmit and SenderChange ***↑
                    '*** 20121124 Add for SmtpOmitフラグ追加 ***↑

                Next dr

                ' getFieldName runs only in the named-rule branch, once after all matching rows
                ' have been copied to the controls, and it still runs when no row matched.
                getFieldName()
            Else
                '*** 20140127 Add for 送信設定が存在しない場合はデフォルトをセット ***↓
                POP3Port.Text = CStr(110)
                ' With no rule name, the form starts from fixed defaults: POP3 port 110,
                ' authentication code 1 shown by Option15, SMTP port 587 and iso-2022-jp. These
                ' agree with the null fallbacks used above for code 1.
                Option15.Checked = True
                AuthSystem.Text = "1"
                SMTPPort.Text = "587"
                MailCharCode.Text = "iso-2022-jp"
                '*** 20140127 Add for 送信設定が存在しない場合はデフォルトをセット ***↑
            End If
        Catch ex As Exception
            '****************************************************
            '*** 20130809 Add for リリース時の不具合対策 ***↓
            '****************************************************
            MessageBox.Show("送信設定の読み込み時にエラーが発生しました。" + vbCrLf + _
                            "設定ファイルのバージョンアップを行います。", _AssemblyName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On any exception in the block the user is told, UpdateRegFile is called and Close is
            ' requested. The statements after this Try block still run in this handler.
            Call UpdateRegFile()
            MessageBox.Show("設定ファイルの更新を行いました。", _AssemblyName, _
                             MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            '****************************************************
            '*** 20130809 Add for リリース時の不具合対策 ***↑
            '****************************************************
        Finally
            ' Closing here covers both the success and the failure path. Closing a connection that
            ' never opened does not raise an error.
            OleCon.Close()
        End Try

        '****************************************
        '*** 取得したdbFileTypeからDatabaseTypeを設定 ***↓
        '****************************************
        Select Case Val(dbFileType.Text)
            ' Val turns the stored type text into a number, and codes in the same group share a
            ' label: 0 or 1 give Access, 10 or 11 Excel, 20 and 21 the two SQL Server sign-in
            ' modes, 30 Oracle, 40 MySQL and 50 PostgreSQL. An empty dbFileType gives Val 0 and so
            ' shows the Access label, while an unlisted number such as 5 clears it.
            Case 0, 1
                DatabaseType.Text = "Access2007-(*.accd*)"
            Case 10, 11
                DatabaseType.Text = "Excel2007-(*.xls*)"
            Case 20
                DatabaseType.Text = "SQL Server(NT認証)"
            Case 21
                DatabaseType.Text = "SQL Server(SQL Server認証)"
            Case 30
                DatabaseType.Text = "Oracle"
            Case 40
                DatabaseType.Text = "MySQL(ODBC)"
                '*** 20121030 Add for PostgreSQL対応 ***↓
            Case 50
                DatabaseType.Text = "PostgreSQL(ODBC)"
            Case Else
                DatabaseType.Text = ""
        End Select

        ' setConnectRule and the routines after it run only once every control holds its loaded or
        ' default value. They see those values only because they come after the Try block.
        setConnectRule()

        '線引き判処理
        Call InsertWordCheck()
        Call setPersonalAttach()
        Call setmemberFlag()
        If sendCheckClear.Checked = True Then
            ' setCheckInterval is called only when sendCheckClear ended up checked.
            Call setCheckInterval()
        End If

        Call setFConnectRule()

        '本文文字列チェック
        If (String.IsNullOrEmpty(wFlag.Text)) Then
            '空文字
            wFlag.Text = CStr(0)
        End If
        ' An empty wFlag has just been turned into "0". Both "0" and any unknown value select
        ' wOption1, while "1" selects wOption2 and "2" selects wOption3.
        Select Case wFlag.Text
            Case "0"
                wOption1.Checked = True
            Case "1"
                wOption2.Checked = True
            Case "2"
                wOption3.Checked = True
            Case Else
                wOption1.Checked = True
        End Select

        ' Visibility uses the same SpModeFlag test as the row loading, so the sender controls are
        ' shown only in special mode, which is also the only mode in which they hold loaded
        ' values.
        If SpModeFlag = 1 Then
            SmtpOmit.Visible = True 'スペシャルモードの時のみ表示
            SenderChange.Visible = True
            SenderName.Visible = True
            SenderEmail.Visible = True
            Label_SenderName.Visible = True
            Label_SenderEmail.Visible = True
        Else
            SmtpOmit.Visible = False
            SenderChange.Visible = False
            SenderName.Visible = False
            SenderEmail.Visible = False
            Label_SenderName.Visible = False
            Label_SenderEmail.Visible = False
        End If

        ' Any non-empty text left in EditLockPass at this point calls EditLock(1), and an empty
        ' box calls EditLock(0).
        If EditLockPass.Text <> "" Then
            Call EditLock(1)
        Else
            Call EditLock(0)
        End If

        'ポート番号の変更制約を無くしたため、変更した場合の注意事項を追加 
        ToolTip1.SetToolTip(SMTPPort, "通常は変更せずにこのままご利用ください。")
        ' SetToolTip replaces any tip already set on the same control, so loading the form again
        ' does not stack tips.
        ToolTip1.SetToolTip(POP3Port, "通常は変更せずにこのままご利用ください。")
        '*** 20141002 Change for ポート変更未確認 ***↑

    End Sub

End Class
