Imports System.Data.OleDb

Partial Class FConnectRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cboMailChar with the names that cboMailChar_SelectedIndexChanged maps to a character
    ''' set. MailCharCode_TextChanged then selects the name of the code a profile holds.
    ''' </summary>
    Private Sub SetMailChar()
        cboMailChar.Items.Clear()
        cboMailChar.Items.AddRange(New Object() {"日本語(JIS)", "Unicode(UTF-8)", "Unicode(UTF-7)", "日本語(EUC)", _
            "西ヨーロッパ言語(ISO)", "西ヨーロッパ言語(Windows)", "中央ヨーロッパ言語(ISO)", "中央ヨーロッパ言語(Windows)", _
            "簡体字中国語(GB2312)", "繁体字中国語(Big5)", "簡体字中国語(HZ)", "韓国語", "韓国語(EUC)", _
            "タイ語(Windows)", "ベトナム語(Windows)", "ラテン語9(ISO)", "US-ASCII", _
            "キリル語(ISO)", "キリル語(KOI8-R)", "キリル語(Windows)", "ギリシャ語(ISO)", "ギリシャ語(Windows)", _
            "トルコ語(ISO)", "トルコ語(Windows)", "ヘブライ語(Windows)", "アラビア語(Windows)", _
            "バルト語(ISO)", "バルト語(Windows)", "エストニア語(ISO)"})
    End Sub

    ''' <summary>
    ''' Lists the column names of the member table CTable into every field-mapping combo, the
    ''' insertion-word combos and the WHERE-clause columns. The choices they hold are kept. A table
    ''' that cannot be read leaves the lists as they were and shows a message.
    ''' </summary>
    Private Sub getFieldName()
        Dim tblName As String
        Dim FieldNames As New List(Of String)
        Dim i As Integer

        tblName = CTable.Text.Trim
        If tblName = "" Then Exit Sub
        ' Excel worksheets are read as [name$], the way the sending code reads them.
        If Val(dbFileType.Text) = 10 Or Val(dbFileType.Text) = 11 Then
            tblName = "[" & tblName & "$]"
        End If

        Dim cn As Common.DbConnection
        Dim cmd As Common.DbCommand
        If Val(dbFileType.Text) = 40 Or Val(dbFileType.Text) = 50 Then
            'ODBC (MySQL, PostgreSQL)
            cn = New Odbc.OdbcConnection()
            cmd = New Odbc.OdbcCommand()
        Else
            'OLE DB (Access, Excel, SQL Server, Oracle)
            cn = New OleDbConnection()
            cmd = New OleDbCommand()
        End If
        Try
            Call setdefConnectionString()
            cn.ConnectionString = strCnString
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT * FROM " & tblName
            Dim rs As Common.DbDataReader = cmd.ExecuteReader
            For i = 0 To rs.FieldCount - 1
                FieldNames.Add(rs.GetName(i))
            Next
            rs.Close()
        Catch ex As Exception
            MessageBox.Show("フィールド名一覧取得時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cn.Close()
        End Try

        ' The choices are saved before the lists are replaced and put back afterwards. setFieldData
        ' and setFieldText cover the mapping and insertion-word combos; the others are kept here.
        Call setFieldData()
        Dim OtherCombos() As ComboBox = {SenderName, SenderEmail, wCol1, wCol2, wCol3, wCol4, wCol5}
        Dim OtherTexts(OtherCombos.Length - 1) As String
        For i = 0 To OtherCombos.Length - 1
            OtherTexts(i) = OtherCombos(i).Text
        Next

        Dim FieldCombos As New List(Of ComboBox)(New ComboBox() {CIDNo, CSendCheck, CName, CEmail, CCompany, CDepartment, CTitle, _
                                                                  CTestSend, CExclude, CReplyCheck, CAttach1, CAttach2, CAttach3, CCName, CCEmail})
        FieldCombos.AddRange(iStrs)
        FieldCombos.AddRange(OtherCombos)
        For Each cmb As ComboBox In FieldCombos
            cmb.Items.Clear()
            cmb.Items.AddRange(FieldNames.ToArray())
        Next

        Call setFieldText()
        For i = 0 To OtherCombos.Length - 1
            If OtherCombos(i).Text <> OtherTexts(i) Then OtherCombos(i).Text = OtherTexts(i)
        Next
    End Sub

    ''' <summary>
    ''' Checks the radio buttons that show the hidden value fields loaded from the profile.
    ''' </summary>
    Private Sub setConnectRule()
        '宛名差込
        If importFlag.CheckState = CheckState.Checked Then
            Option1.Checked = True
        Else
            Option2.Checked = True
        End If

        '送信後に送信チェックをクリア
        If sendCheckClear.CheckState = CheckState.Checked Then
            Option3.Checked = True
        Else
            Option4.Checked = True
        End If

        'メール送信の形式（チェックあり:HTML形式）
        If MailBodyType.CheckState = CheckState.Checked Then
            Option8.Checked = True
        Else
            Option7.Checked = True
        End If

        '挿入文字使用数
        Select Case InsertFlag.Text
            Case "5"
                Option10.Checked = True
            Case "10"
                Option11.Checked = True
            Case "15"
                Option12.Checked = True
            Case "20"
                Option13.Checked = True
            Case Else
                Option9.Checked = True
        End Select

        '認証方法
        Select Case AuthSystem.Text
            Case "1"
                Option15.Checked = True
            Case "2"
                Option16.Checked = True
            Case "3"
                Option14.Checked = True
            Case "4"
                Option18.Checked = True
            Case Else
                Option17.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Enables as many insertion-word rows (ComboBox0-19 with their CheckBox) as InsertFlag holds,
    ''' and the insertion-word button of the default mail only when there is at least one.
    ''' </summary>
    Private Sub InsertWordCheck()
        Dim i As Short
        Dim InsertNum As Integer = Val(InsertFlag.Text)

        For i = 0 To InsertMax
            iStrs(i).Enabled = (i < InsertNum)
            i_nulls(i).Enabled = (i < InsertNum)
        Next i
        Insert_Button.Enabled = (InsertNum > 0)
    End Sub

    ''' <summary>
    ''' 1 locks the controls that DialogPwd unlocks and shows EditModeButton; 0 unlocks them, each
    ''' dependent control following the setting it depends on, and hides EditModeButton.
    ''' </summary>
    Private Sub EditLock(ByVal LockFlag As Short)
        Dim blnEdit As Boolean = (LockFlag = 0)
        Dim i As Short

        'メールアカウント
        NicName.Enabled = blnEdit
        Sender.Enabled = blnEdit
        address.Enabled = blnEdit
        Frame6.Enabled = blnEdit
        SMTPServerName.Enabled = blnEdit
        SMTPPort.Enabled = blnEdit
        SSLSend.Enabled = blnEdit
        POP3ServerName.Enabled = blnEdit
        Pop3Account.Enabled = blnEdit
        Pop3Password.Enabled = blnEdit
        POP3Port.Enabled = blnEdit
        PanelOAuth.Enabled = blnEdit

        'データファイル
        DatabaseType.Enabled = blnEdit
        defTable.Enabled = blnEdit
        defServerName.Enabled = blnEdit
        defDatabaseName.Enabled = blnEdit
        OpenFileDialog_OpenButton.Enabled = blnEdit
        dbUserID.Enabled = blnEdit
        dbPasswd.Enabled = blnEdit
        CTable.Enabled = blnEdit
        CIDNo.Enabled = blnEdit
        CSendCheck.Enabled = blnEdit
        CName.Enabled = blnEdit
        CEmail.Enabled = blnEdit
        CCompany.Enabled = blnEdit
        CDepartment.Enabled = blnEdit
        CTitle.Enabled = blnEdit
        CTestSend.Enabled = blnEdit
        CExclude.Enabled = blnEdit
        CReplyCheck.Enabled = blnEdit
        PersonalAttach.Enabled = blnEdit
        CAttach1.Enabled = blnEdit And PersonalAttach.CheckState <> CheckState.Unchecked
        CAttach2.Enabled = blnEdit And PersonalAttach.CheckState <> CheckState.Unchecked
        CAttach3.Enabled = blnEdit And PersonalAttach.CheckState <> CheckState.Unchecked

        '挿入文字
        Frame5.Enabled = blnEdit

        'オプション
        Frame1.Enabled = blnEdit
        chkTitle.Enabled = blnEdit
        memberFlag.Enabled = blnEdit
        MemberFormat.Enabled = blnEdit And memberFlag.Checked
        MemberStr.Enabled = blnEdit And memberFlag.Checked
        Frame2.Enabled = blnEdit
        SaveText.Enabled = blnEdit
        Frame4.Enabled = blnEdit
        cboMailChar.Enabled = blnEdit
        MailCharCode.Enabled = blnEdit
        CheckInterval.Enabled = blnEdit And sendCheckClear.Checked
        SendLimitValue.Enabled = blnEdit And sendCheckClear.Checked And CheckInterval.Checked
        ReconnectInterval.Enabled = blnEdit And sendCheckClear.Checked And CheckInterval.Checked
        TrackBar1.Enabled = blnEdit
        NewLinePosition.Enabled = blnEdit And Not CheckStatusQuo.Checked
        CheckStatusQuo.Enabled = blnEdit
        CheckMobile.Enabled = blnEdit And Not CheckStatusQuo.Checked
        CheckRFC.Enabled = blnEdit
        Panel1.Enabled = blnEdit
        SmtpOmit.Enabled = blnEdit
        SenderChange.Enabled = blnEdit
        SenderName.Enabled = blnEdit And SenderChange.Checked
        SenderEmail.Enabled = blnEdit And SenderChange.Checked

        '既定メール
        SubjectText.Enabled = blnEdit
        BodyText.Enabled = blnEdit

        'WHERE句
        wOption1.Enabled = blnEdit
        wOption2.Enabled = blnEdit
        wOption3.Enabled = blnEdit
        wFlag.Enabled = blnEdit

        EditLockPass.Enabled = blnEdit

        If blnEdit Then
            ' These follow the auth method, the insertion-word count and the WHERE mode.
            Call MailAccountTabSetup()
            Call InsertWordCheck()
            Call wObjControll()
        Else
            SmtpAccount.Enabled = False
            SmtpPassword.Enabled = False
            SSLConn.Enabled = False
            For i = 0 To InsertMax
                iStrs(i).Enabled = False
                i_nulls(i).Enabled = False
            Next i
            wCol1.Enabled = False
            wCol2.Enabled = False
            wCol3.Enabled = False
            wCol4.Enabled = False
            wCol5.Enabled = False
            wKey1.Enabled = False
            wKey2.Enabled = False
            wKey3.Enabled = False
            wKey4.Enabled = False
            wKey5.Enabled = False
            wJoin1.Enabled = False
            wJoin2.Enabled = False
            wJoin3.Enabled = False
            wJoin4.Enabled = False
            wString.Enabled = False
        End If

        'ロック中は編集モードボタンを表示する
        EditModeButton.Visible = Not blnEdit
    End Sub

    ''' <summary>
    ''' Shows the account rows of the auth method in AuthSystem: the POP3 rows for POP before SMTP
    ''' (0), the SMTP account and password for AUTH-PLAIN, LOGIN and CRAM-MD5 (1-3), and PanelOAuth
    ''' with the SMTP account for OAuth (4).
    ''' </summary>
    Private Sub MailAccountTabSetup()
        Dim blnPop As Boolean = (AuthSystem.Text = "0")
        Dim blnSmtpAuth As Boolean = (AuthSystem.Text = "1" Or AuthSystem.Text = "2" Or AuthSystem.Text = "3")
        Dim blnOAuth As Boolean = (AuthSystem.Text = "4")

        'POP before SMTP
        Label17.Visible = blnPop
        POP3ServerName.Visible = blnPop
        APOP.Visible = blnPop
        Label16.Visible = blnPop
        Pop3Account.Visible = blnPop
        Label20.Visible = blnPop
        Pop3Password.Visible = blnPop
        Label21.Visible = blnPop
        POP3Port.Visible = blnPop
        Label23.Visible = blnPop

        'SMTP認証
        Label49.Enabled = blnSmtpAuth Or blnOAuth
        SmtpAccount.Enabled = blnSmtpAuth Or blnOAuth
        Label50.Enabled = blnSmtpAuth
        SmtpPassword.Enabled = blnSmtpAuth
        SSLConn.Enabled = Not blnOAuth

        'OAuth
        PanelOAuth.Visible = blnOAuth
    End Sub

    ''' <summary>
    ''' Empties the table list and every field choice after the member database was changed, since
    ''' they name tables and columns of the old one.
    ''' </summary>
    Private Sub clearTableText()
        Dim i As Short

        CTable.Text = ""
        CTable.Items.Clear()
        For Each cmb As ComboBox In New ComboBox() {CIDNo, CSendCheck, CName, CEmail, CCompany, CDepartment, CTitle, _
                                                    CTestSend, CExclude, CReplyCheck, CAttach1, CAttach2, CAttach3, CCName, CCEmail, _
                                                    SenderName, SenderEmail, wCol1, wCol2, wCol3, wCol4, wCol5}
            cmb.Text = ""
            cmb.Items.Clear()
        Next
        For i = 0 To InsertMax
            iStrs(i).Text = ""
            iStrs(i).Items.Clear()
        Next i
    End Sub

End Class
