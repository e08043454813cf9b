' Holds the controls of a connection-rule form and the helpers that move its settings between
' those controls and shared module state. setdefConnectionString reads a numeric database type
' code together with the file, server, database and credential boxes, and writes an OLE DB or ODBC
' connection string into strCnString. ClearDataText resets the mail, database, column-mapping,
' filter and OAuth fields to blank or default values. setFieldText copies the tmpRef, tmpAttach
' and tmpCC values and the tmpRefiStr array into the column-mapping combos, and setFieldData
' copies them back, so the two form a round trip between the shared variables and the screen.
Partial Friend Class FConnectRule
    Inherits System.Windows.Forms.Form

    Public WithEvents Label6 As Label
    Public WithEvents txtRefreshToken As TextBox
    Public WithEvents Label14 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label8 As Label
    Public WithEvents lblTokenYMD As Label
    Public WithEvents cmbOAuthProvider As ComboBox
    Public WithEvents txtAuthorizeCode As TextBox
    Public WithEvents Label30 As Label
    Public WithEvents txtClientID As TextBox
    Public WithEvents txtTenantID As TextBox
    Public WithEvents Label56 As Label

    'DB Informations
    Private Sub setdefConnectionString()
        Dim dbType As String

        ' Clearing first means a type code that matches no Case leaves strCnString as an empty
        ' string rather than a string from an earlier call.
        strCnString = ""
        dbType = Me.dbFileType.Text

        ' The text of dbFileType is compared against numeric Case values, so the box text "11"
        ' selects the Excel branch with HDR=YES, which makes the first sheet row supply the column
        ' names.
        Select Case dbType
            Case 0 'Access 2003
                ' For the Access and Excel types, defTable holds the file path and is trimmed,
                ' while the password is inserted exactly as typed.
                strCnString = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                & "Data Source=" & Trim(defTable.Text) & ";" _
                & "Jet OLEDB:Database Password=" & dbPasswd.Text & ";"
            Case 1 'Access 2010
                strCnString = "Provider=Microsoft.ACE.OLEDB.12.0;" _
              & "Data Source=" & Trim(defTable.Text) & ";" _
              & "Jet OLEDB:Database Password=" & dbPasswd.Text & ";"
            Case 10 'Excel 2003
                strCnString = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                 & "Data Source=" & Trim(defTable.Text) & ";;" _
                 & "Extended Properties=Excel 8.0;"
            Case 11 'Excel 2010
                strCnString = "Provider=Microsoft.ACE.OLEDB.12.0;" _
                 & "Data Source=" & Trim(defTable.Text) & ";" _
                 & "Extended Properties=""Excel 12.0;HDR=YES"";"
            Case 20 'SqlSever
                ' Code 20 uses integrated Windows authentication and ignores dbUserID and
                ' dbPasswd; code 21 below uses the same server and database boxes with a SQL login
                ' instead.
                strCnString = "Provider=SQLOLEDB;" _
                 & "Server=" & Trim(defServerName.Text) & ";" _
                 & "Database=" & Trim(defDatabaseName.Text) & ";" _
                 & "Persist Security Info=FALSE;Integrated Security=SSPI"
            Case 21 'SqlSever
                strCnString = "Provider=SQLOLEDB;" _
                & "Data Source=" & Trim(defServerName.Text) & ";" _
                & "Initial Catalog=" & Trim(defDatabaseName.Text) & ";" _
                & " User ID=" & dbUserID.Text & ";" _
                & "Password=" & dbPasswd.Text & ";"
            Case 30 'Oracle
                ' Each Oracle value is wrapped in single quotes, and unlike the other branches the
                ' server name is not trimmed.
                strCnString = "Provider=OraOLEDB.Oracle;" _
                & "Data Source='" & defServerName.Text & "';" _
                & "User ID='" & dbUserID.Text & "';" _
                & "Password='" & dbPasswd.Text & "'"
            Case 40 'MySQL .NET
                ' Codes 40 and 50 produce identical strings in which the server box supplies the
                ' ODBC data source name.
                strCnString = "dsn=" & Trim(defServerName.Text) & ";" _
                & "UID=" & dbUserID.Text & ";" _
                & "PWD=" & dbPasswd.Text & ";"
            Case 50 '50: ODBC DSN 
                strCnString = "dsn=" & Trim(defServerName.Text) & ";" _
              & "UID=" & dbUserID.Text & ";" _
              & "PWD=" & dbPasswd.Text & ";"
        End Select

    End Sub

    ''' <summary>
    ''' Returns the form to a blank state, including emptying the item lists of every mapping combo,
    ''' so lists filled from an earlier table do not carry over.
    ''' </summary>
    Private Sub ClearDataText()
        'Data Text
        Me.NicName.Text = ""
        Me.SMTPServerName.Text = ""
        Me.SmtpAccount.Text = ""
        Me.SmtpPassword.Text = ""
        Me.SSLSend.CheckState = CheckState.Unchecked
        Me.POP3ServerName.Text = ""
        Me.Pop3Account.Text = ""
        Me.Pop3Password.Text = ""
        Me.AuthSystem.Text = ""
        Me.Sender.Text = ""
        Me.address.Text = ""
        Me.ReplyAddress.Text = ""
        Me.BccAddress.Text = ""
        Me.importFlag.CheckState = CheckState.Unchecked
        Me.memberFlag.CheckState = CheckState.Unchecked
        Me.CheckInterval.CheckState = CheckState.Unchecked
        Me.MemberStr.Text = ""
        Me.MemberFormat.Text = 0
        Me.sendCheckClear.CheckState = CheckState.Unchecked
        ' Type code 1 makes a later setdefConnectionString call build the ACE 12.0 Access string.
        Me.dbFileType.Text = 1
        Me.defTable.Text = ""
        Me.dbPasswd.Text = ""
        Me.defServerName.Text = ""
        Me.defDatabaseName.Text = ""
        Me.dbUserID.Text = ""
        Me.PersonalAttach.CheckState = CheckState.Unchecked
        Me.CTable.Text = ""
        Me.CTable.Items.Clear()
        Me.CIDNo.Text = ""
        Me.CIDNo.Items.Clear()
        Me.CSendCheck.Text = ""
        Me.CSendCheck.Items.Clear()
        Me.CName.Text = ""
        Me.CName.Items.Clear()
        Me.CEmail.Text = ""
        Me.CEmail.Items.Clear()
        Me.CCompany.Text = ""
        Me.CCompany.Items.Clear()
        Me.CDepartment.Text = ""
        Me.CDepartment.Items.Clear()
        Me.CTitle.Text = ""
        Me.CTitle.Items.Clear()
        Me.CTestSend.Text = ""
        Me.CTestSend.Items.Clear()
        Me.CExclude.Text = ""
        Me.CExclude.Items.Clear()
        Me.CReplyCheck.Text = ""
        Me.CReplyCheck.Items.Clear()
        Me.CAttach1.Text = ""
        Me.CAttach1.Items.Clear()
        Me.CAttach2.Text = ""
        Me.CAttach2.Items.Clear()
        Me.CAttach3.Text = ""
        Me.CAttach3.Items.Clear()
        ' Defaults of 30 for the reconnect interval and 76 for the new-line position are written
        ' as numbers into text boxes and shown as "30" and "76".
        Me.ReconnectInterval.Text = 30
        Me.NewLinePosition.Text = 76
        Me.CCName.Text = ""
        Me.CCName.Items.Clear()
        Me.CCEmail.Text = ""
        Me.CCEmail.Items.Clear()
        Me.InsertFlag.Text = 0
        Me.APOP.CheckState = CheckState.Unchecked
        Me.SaveText.CheckState = CheckState.Unchecked
        Me.MailBodyType.CheckState = CheckState.Unchecked
        Me.SubjectText.Text = ""
        Me.BodyText.Text = ""
        Me.EditLockPass.Text = ""
        Me.wFlag.Text = ""
        Me.wCol1.Text = ""
        Me.wCol2.Text = ""
        Me.wCol3.Text = ""
        Me.wCol4.Text = ""
        Me.wCol5.Text = ""
        Me.wKey1.Text = ""
        Me.wKey2.Text = ""
        Me.wKey3.Text = ""
        Me.wKey4.Text = ""
        Me.wKey5.Text = ""
        Me.wJoin1.Text = ""
        Me.wJoin2.Text = ""
        Me.wJoin3.Text = ""
        Me.wJoin4.Text = ""
        Me.wString.Text = ""

        '--- 画面クリア
        txtAuthorizeCode.Text = ""
        lblTokenYMD.Text = ""
        txtRefreshToken.Text = ""

        Dim i As Short
        ' The loop bound is inclusive, so iStrs must hold InsertMax + 1 combos.
        For i = 0 To InsertMax
            iStrs(i).Text = ""
            iStrs(i).Items.Clear()
        Next i

    End Sub

    ''' <summary>
    ''' Loads the shared tmpRef, tmpAttach and tmpCC column names into the mapping combos' Text
    ''' without adding list items; it pairs with setFieldData, which writes them back.
    ''' </summary>
    Private Function setFieldText() As Short

        Dim i As Short

        CIDNo.Text = tmpRefIDNo
        CSendCheck.Text = tmpRefSendCheck
        CName.Text = tmpRefName
        CEmail.Text = tmpRefEmail
        CCompany.Text = tmpRefCompany
        CDepartment.Text = tmpRefDepartment
        CTitle.Text = tmpRefTitle
        CTestSend.Text = tmpRefTestSend
        CExclude.Text = tmpRefExclude
        CReplyCheck.Text = tmpRefReplyCheck
        CAttach1.Text = tmpAttach1
        CAttach2.Text = tmpAttach2
        CAttach3.Text = tmpAttach3
        CCName.Text = tmpCCName
        CCEmail.Text = tmpCCEmail
        For i = 0 To InsertMax
            ' The array indexes are offset by one: iStrs(0) shows tmpRefiStr(1), and
            ' iStrs(InsertMax) shows tmpRefiStr(InsertMax + 1), so tmpRefiStr needs at least
            ' InsertMax + 2 slots and its slot 0 is not touched here.
            iStrs(i).Text = tmpRefiStr(i + 1)
        Next i

    End Function
    ''' <summary>
    ''' Stores the mapping combos' current text into the shared variables, trimming surrounding
    ''' spaces from each named field so " Email " is saved as "Email".
    ''' </summary>
    Private Function setFieldData() As Short

        Dim i As Short

        tmpRefIDNo = CIDNo.Text.Trim
        tmpRefSendCheck = CSendCheck.Text.Trim
        tmpRefName = CName.Text.Trim
        tmpRefEmail = CEmail.Text.Trim
        tmpRefCompany = CCompany.Text.Trim
        tmpRefDepartment = CDepartment.Text.Trim
        tmpRefTitle = CTitle.Text.Trim
        tmpRefTestSend = CTestSend.Text.Trim
        tmpRefExclude = CExclude.Text.Trim
        tmpRefReplyCheck = CReplyCheck.Text.Trim
        tmpAttach1 = CAttach1.Text.Trim
        tmpAttach2 = CAttach2.Text.Trim
        tmpAttach3 = CAttach3.Text.Trim
        tmpCCName = CCName.Text.Trim
        tmpCCEmail = CCEmail.Text.Trim
        For i = 0 To InsertMax
            ' Unlike the named fields, the insert-string texts are stored without trimming, and
            ' they use the same one-slot offset as setFieldText.
            tmpRefiStr(i + 1) = iStrs(i).Text
        Next i

    End Function

    Public WithEvents CExclude As ComboBox
    ''' <summary>
    ''' The text of this box is the numeric database type code that setdefConnectionString switches
    ''' on.
    ''' </summary>
    Public WithEvents dbFileType As TextBox
    Public WithEvents dbPasswd As TextBox
    Public WithEvents dbUserID As TextBox
    Public WithEvents defServerName As TextBox
    Public WithEvents defDatabaseName As TextBox
    Public WithEvents CTestSend As ComboBox
    Public WithEvents InsertFlag As TextBox
    Public WithEvents MemberStr As TextBox
    Public WithEvents sendCheckClear As CheckBox
    Public WithEvents importFlag As CheckBox
    Public WithEvents MailBodyType As CheckBox
    Public WithEvents SaveText As CheckBox
    Public WithEvents BodyText As TextBox
    Public WithEvents SubjectText As TextBox
End Class
