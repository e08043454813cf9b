' Prepares and starts a mail-sending run. getMailText and AutoSendBeginning load a subject, a body
' and up to three attachments into shared module fields. MakeMasterWhere and MakeSqlString turn
' the search settings (strWFlag, strWCol, strWKey, strWJoin) and the field-name settings into a
' recipient SELECT for the configured data source type. sendCheck and CheckAddress validate user
' input. StartSendMail must set MasterWhere before the recipient query is built, because
' MakeSqlString reads that field; ShowSendResult then turns sendMail's code into a message or a
' count line.
Imports System.IO
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.Odbc


Partial Module Module1


    ''' <summary>
    ''' Loads the saved message whose NicName matches tmpMailName into the shared subject, body and
    ''' attachment fields. Returns 0 on success. Returns -1 when regPRO.nbs is missing, on any
    ''' exception, or when subject and body both end empty. Returns -2 or -3 when the subject or the
    ''' body read is DBNull. For example, a row with a null subject but a body gives -2, while a row
    ''' with both null ends at -1 through the final check.
    ''' </summary>
    Function getMailText(ByRef tmpMailName As String) As Int16

        ' Cleared first so that a name with no matching row leaves subject and body empty; the
        ' check after the loop then returns -1 instead of sending a blank mail.
        strMailSubject = ""
        strMailBody = ""

        intAttachFileFlag = 0
        strAttachFile(0) = ""
        strAttachFile(1) = ""
        strAttachFile(2) = ""

        Dim pMsg As String
        Dim iStat As Int16
        Dim myCn As New OleDbConnection

        Try
            ' SysFileType 1 looks in the common application data folder and every other value
            ' looks in the per-user folder. Only the file's existence is checked here; a missing
            ' file stops the load before the database is opened.
            If SysFileType = 1 Then
                If File.Exists(strCommonAppDataPath & "\regPRO.nbs") = False Then
                    getMailText = -1
                    pMsg = strCommonAppDataPath & "\regPRO.nbsファイルがありません。ご確認ください。"
                    MessageBox.Show(pMsg, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
                getMailText = 0
            Else
                If File.Exists(strAppDataPath & "\regPRO.nbs") = False Then
                    getMailText = -1
                    pMsg = strAppDataPath & "\regPRO.nbsファイルがありません。ご確認ください。"
                    MessageBox.Show(pMsg, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
                getMailText = 0
            End If
            myCn.ConnectionString = setRsvConnectionString()
            myCn.Open()

            Dim myCom As New OleDbCommand
            With myCom
                .Connection = myCn
                .CommandText = "SELECT * FROM MailData WHERE NicName=?"
                ' OleDb binds parameters by position to the ? placeholders, so the name given here
                ' is not used for matching. The value is trimmed so surrounding spaces do not
                ' prevent a match.
                .Parameters.AddWithValue("@NicName", Trim(tmpMailName))
            End With
            Dim myDR As OleDbDataReader = myCom.ExecuteReader
            While myDR.Read
                ' iStat counts the filled attachment columns, so intAttachFileFlag ends between 0
                ' and 3. A DBNull column turns into "" through ToString and counts as empty. With
                ' several matching rows, the last row read wins.
                iStat = 0

                If String.IsNullOrEmpty(myDR("Attach1").ToString) Then
                    strAttachFile(0) = ""
                Else
                    strAttachFile(0) = myDR("Attach1").ToString
                    iStat = iStat + 1
                End If

                If String.IsNullOrEmpty(myDR("Attach2").ToString) Then
                    strAttachFile(1) = ""
                Else
                    strAttachFile(1) = myDR("Attach2").ToString
                    iStat = iStat + 1
                End If

                If String.IsNullOrEmpty(myDR("Attach3").ToString) Then
                    strAttachFile(2) = ""
                Else
                    strAttachFile(2) = myDR("Attach3").ToString
                    iStat = iStat + 1
                End If

                intAttachFileFlag = iStat
                ecnt = 0

                If IsDBNull(myDR("SUBJECT")) Then
                    strMailSubject = ""
                    getMailText = -2
                Else
                    strMailSubject = myDR("SUBJECT").ToString
                    ' CheckEmoji runs before the copy, so the ORG field holds the processed text
                    ' rather than the raw column value.
                    strMailSubject = CheckEmoji(strMailSubject)
                    strMailSubjectORG = strMailSubject
                End If

                If IsDBNull(myDR("BodyMessage")) Then
                    strMailBody = ""
                    getMailText = -3
                Else
                    strMailBody = myDR("BodyMessage").ToString
                    strMailBody = CheckEmoji(strMailBody)
                    strMailBodyOrg = strMailBody
                End If
            End While

            myDR.Close()
            If strMailSubject = "" And strMailBody = "" Then getMailText = -1 '該当する文面が無いときは空のメールを送らない
        Catch ex As Exception
            getMailText = -1
            MessageBox.Show("予約送信の場合の本文を取得時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally also runs after the Exit Function calls inside Try, so the connection is
            ' closed on every return path, including the missing-file ones.
            If myCn IsNot Nothing Then
                myCn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds a WHERE expression from up to five search columns. It first selects those columns to
    ''' learn each one's provider type, then formats each key to match that type. Example: columns
    ''' {Name, Active}, keys {abc, True}, joins {AND, ""} give "Name Like '%abc%' AND Active=True".
    ''' Returns "" when no column is set or when any error occurs.
    ''' </summary>
    Function MakeMasterWhere() As String
        Dim strSQL As String
        Dim strCol As String
        Dim strKey As String
        Dim strSP As String
        Dim strWhere As String

        Dim myCn As DbConnection = Nothing
        strCnString = setConnectionString()

        Dim myCom As DbCommand
        ' Flags "40" and "50" are read through ODBC and all other values through OleDb; the type
        ' mapping below depends on which kind of connection was made.
        If dbFileTypeFlag = "40" Or dbFileTypeFlag = "50" Then
            myCn = New OdbcConnection(strCnString)
            myCom = New OdbcCommand
        Else
            myCn = New OleDbConnection(strCnString)
            myCom = New OleDbCommand
        End If

        Try
            myCom.Connection = myCn
            myCn.Open()

            Dim myDR As DbDataReader
            strSQL = ""
            strCol = ""

            Dim i As Int16
            ' Columns are taken in order until the first empty entry, so a column set after a gap
            ' is ignored.
            For i = 0 To 4
                If strWCol(i) = "" Then
                    Exit For
                End If
                If i = 0 Then
                    strCol = strWCol(0)
                Else
                    strCol = strCol & ", " & strWCol(i)
                End If
            Next

            ' Leaving here still runs Finally, which closes the opened connection.
            If strCol = "" Then
                MakeMasterwhere = ""
                Exit Function
            End If

            strSQL = "SELECT " & strCol & " FROM " & refTableName
            myCom.CommandText = strSQL
            myDR = myCom.ExecuteReader()

            Dim ftype(4) As String
            Dim strWHERES(4) As String

            strKey = ""
            strSP = ""
            strWhere = ""

            i = 0

            ' The schema table has one row per selected column, in select order, so index i keeps
            ' each type aligned with strWCol(i), strWKey(i) and strWJoin(i).
            Dim dtb As DataTable = myDR.GetSchemaTable
            For Each row As DataRow In dtb.Rows
                ftype(i) = row("ProviderType")
                Dim pType As Integer = CInt(row("ProviderType"))
                ' ODBC types are converted to the codes that the Select below labels as string,
                ' boolean and date; every other ODBC type becomes 0 and falls to plain equality.
                If TypeOf myCn Is OdbcConnection Then
                    Select Case CType(pType, OdbcType)
                        Case OdbcType.Char, OdbcType.NChar, OdbcType.NText, OdbcType.NVarChar, OdbcType.Text, OdbcType.VarChar
                            pType = 202
                        Case OdbcType.Bit
                            pType = 11
                        Case OdbcType.Date, OdbcType.DateTime, OdbcType.SmallDateTime
                            pType = 135
                        Case Else
                            pType = 0
                    End Select
                End If
                Select Case pType
                    Case 202, 203, 200, 201, 129, &H82  ' 文字型
                        ' Doubling single quotes keeps a key such as O'Neil inside the literal.
                        ' The % on both sides makes this a substring match.
                        strWHERES(i) = strWCol(i) & " Like '%" & Replace(strWKey(i), "'", "''") & "%'"
                    Case 11    ' ブール型
                        strWHERES(i) = strWCol(i) & "=" & strWKey(i)
                    Case 7, 135    ' 日付型
                        ' The key is placed between # delimiters, with start and end times
                        ' attached, so the range covers the whole day named by the key.
                        strWHERES(i) = "(" & strWCol(i) & " >= #" & strWKey(i) & " 00:00:00# AND " & strWCol(i) & " <= #" & strWKey(i) & " 23:59:59#)"
                    Case Else
                        strWHERES(i) = strWCol(i) & "=" & strWKey(i)
                End Select

                ' Each join word is appended after its own condition, so strWJoin(i) is the
                ' operator that links condition i to condition i+1.
                If i = 0 Then
                    If strWJoin(i) = "" Then
                        strWhere = strWHERES(i)
                    Else
                        strWhere = strWHERES(i) & " " & strWJoin(i)
                    End If
                Else
                    If strWJoin(i) = "" Then
                        strWhere = strWhere & " " & strWHERES(i)
                    Else
                        strWhere = strWhere & " " & strWHERES(i) & " " & strWJoin(i)
                    End If
                End If
                i = i + 1
            Next

            myDR.Close()

            myCn.Close()

            MakeMasterwhere = strWhere
        Catch ex As Exception
            ' Shows the full exception text; the caller then gets "" and the filter is dropped.
            MessageBox.Show(ex.ToString)
            MakeMasterwhere = ""
        Finally
            If myCn IsNot Nothing Then
                myCn.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Builds the recipient SELECT. It maps the configured field names to fixed aliases (ID, Send,
    ''' AName, Email and the optional ones), then appends the master filter and the mode condition.
    ''' intMode 0 selects rows marked for sending and intMode 1 selects rows marked for test
    ''' sending.
    ''' </summary>
    Function MakeSqlString(ByRef intMode As Int16) As String
        Dim ReturnStr As String = ""
        Try
            ' Types 30, 40 and 50 write bare column names with a space before the alias. All other
            ' types bracket the names and use AS, which lets names with spaces work.
            Select Case dbFileTypeFlag
                Case 30, 40, 50
                    ReturnStr = "SELECT "
                    ReturnStr = ReturnStr & refIDNo & " ID, "
                    ReturnStr = ReturnStr & refSendCheck & " Send, "
                    ReturnStr = ReturnStr & refName & " AName, "
                    ReturnStr = ReturnStr & refEmail & " Email "
                    If refCompany.Length > 0 Then
                        ReturnStr = ReturnStr & "," & refCompany & " Company "
                    End If
                    If refDepartment.Length > 0 Then
                        ReturnStr = ReturnStr & "," & refDepartment & " Department "
                    End If
                    If refTitle.Length > 0 Then
                        ReturnStr = ReturnStr & "," & refTitle & " Title "
                    End If
                    If refTestSend.Length > 0 Then
                        ReturnStr = ReturnStr & "," & refTestSend & " TestSend "
                    End If
                    If refAttach1.Length > 0 Then
                        ReturnStr = ReturnStr & "," & refAttach1 & " Attach1 "
                    End If
                    If refAttach2.Length > 0 Then
                        ReturnStr = ReturnStr & "," & refAttach2 & " Attach2 "
                    End If
                    If refAttach3.Length > 0 Then
                        ReturnStr = ReturnStr & "," & refAttach3 & " Attach3 "
                    End If

                    ' Insert fields get no alias, so they keep their own names as result columns;
                    ' empty slots up to InsertMax are skipped.
                    For i As Int16 = 0 To InsertMax
                        If refiStr(i).Length > 0 Then ReturnStr = ReturnStr & "," & refiStr(i) & " "
                    Next
                    If CCNameFld.Length > 0 Then
                        ReturnStr = ReturnStr & "," & CCNameFld & " CCNameFld "
                    End If
                    If CCEmailFld.Length > 0 Then
                        ReturnStr = ReturnStr & "," & CCEmailFld & " CCEmailFld "
                    End If
                    If SenderNameFld.Length > 0 Then
                        ReturnStr = ReturnStr & "," & SenderNameFld & " SenderNameFld "
                    End If
                    If SenderEmailFld.Length > 0 Then
                        ReturnStr = ReturnStr & "," & SenderEmailFld & " SenderEmailFld "
                    End If
                    ' The WHERE clause is added after the Select, shared by both branches.
                    ReturnStr = ReturnStr & "FROM " & refTableName

                Case Else
                    ReturnStr = "SELECT "
                    ReturnStr = ReturnStr & refIDNo & " AS ID, "
                    ReturnStr = ReturnStr & "[" & refSendCheck & "] AS Send, "
                    ReturnStr = ReturnStr & "[" & refName & "] AS AName, "
                    ReturnStr = ReturnStr & "[" & refEmail & "] AS Email "
                    If refCompany.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & refCompany & "] AS Company "
                    End If
                    If refDepartment.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & refDepartment & "] AS Department "
                    End If
                    If refTitle.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & refTitle & "] AS Title "
                    End If
                    If refTestSend.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & refTestSend & "] AS TestSend "
                    End If
                    If refAttach1.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & refAttach1 & "] AS Attach1 "
                    End If
                    If refAttach2.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & refAttach2 & "] AS Attach2 "
                    End If
                    If refAttach3.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & refAttach3 & "] AS Attach3 "
                    End If
                    For i As Int16 = 0 To InsertMax
                        If refiStr(i).Length > 0 Then ReturnStr = ReturnStr & ",[" & refiStr(i) & "] "
                    Next
                    If CCNameFld.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & CCNameFld & "] AS CCNameFld "
                    End If
                    If CCEmailFld.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & CCEmailFld & "] AS CCEmailFld "
                    End If
                    If SenderNameFld.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & SenderNameFld & "] AS SenderNameFld "
                    End If
                    If SenderEmailFld.Length > 0 Then
                        ReturnStr = ReturnStr & ",[" & SenderEmailFld & "] AS SenderEmailFld "
                    End If
                    ReturnStr = ReturnStr & "FROM " & refTableName
            End Select

            ' An empty flag is treated as 0, meaning no master filter.
            If strWFlag.Length = 0 Then
                strWFlag = 0
            End If

            ' An empty filter means none, unless MakeMasterWhere failed on set search columns; then
            ' the query fails and nothing is sent.
            If strWFlag = 0 OrElse (MasterWhere = "" And (strWFlag <> 1 Or strWCol(0) = "")) Then
                ' The mode condition follows immediately, so the query reads "WHERE (send
                ' condition)".
                ReturnStr = ReturnStr & " WHERE "
            Else
                ' Parentheses keep an OR inside the master filter from binding to the mode
                ' condition. Example: "A=1 OR B=2" becomes "(A=1 OR B=2) AND (...)".
                ReturnStr = ReturnStr & " WHERE (" & MasterWhere & ") AND "
            End If

            ' Each data source type gets its own boolean literal: True for types 0, 1, 10 and 11,
            ' 1 for type 21 and unlisted types, <>0 for type 40, and TRUE for type 50. Types 30,
            ' 40 and 50 also drop the brackets and the trailing semicolon.
            If intMode = 0 Then
                If refExclude = "" Then
                    Select Case dbFileTypeFlag
                        Case 0, 1, 10, 11
                            ReturnStr = ReturnStr & "([" & refSendCheck & "]=True) AND ([" & refEmail & "] Is Not Null) ORDER BY " & refIDNo & ";"
                        Case 21
                            ReturnStr = ReturnStr & "([" & refSendCheck & "]=1) AND ([" & refEmail & "] Is Not Null) ORDER BY " & refIDNo & ";"
                        Case 30
                            ReturnStr = ReturnStr & "(" & refSendCheck & "=1) AND (" & refEmail & " IS NOT NULL) ORDER BY " & refIDNo
                        Case 40
                            ReturnStr = ReturnStr & "(" & refSendCheck & "<>0) AND (" & refEmail & " IS NOT NULL) ORDER BY " & refIDNo
                        Case 50
                            ReturnStr = ReturnStr & "(" & refSendCheck & "=TRUE) AND (" & refEmail & " IS NOT NULL) ORDER BY " & refIDNo
                        Case Else
                            ReturnStr = ReturnStr & "([" & refSendCheck & "]=1) AND ([" & refEmail & "] Is Not Null) ORDER BY " & refIDNo & ";"
                    End Select
                Else
                    ' With an exclude field set, a row must also not be excluded. Types 0 and 1
                    ' accept only False, while the other types also treat NULL as not excluded.
                    Select Case dbFileTypeFlag
                        Case 0, 1
                            ReturnStr = ReturnStr & "(([" & refSendCheck & "]=True) AND ([" & refEmail & "] Is Not Null) AND ([" & refExclude & "]=False)) ORDER BY " & refIDNo & ";"
                        Case 10, 11
                            ReturnStr = ReturnStr & "(([" & refSendCheck & "]=True) AND ([" & refEmail & "] Is Not Null) AND (([" & refExclude & "]=False) OR ([" & refExclude & "] IS NULL))) ORDER BY " & refIDNo & ";"
                        Case 20, 21
                            ReturnStr = ReturnStr & "(([" & refSendCheck & "]= 1) AND ([" & refEmail & "] Is Not Null) AND (([" & refExclude & "]=0) OR ([" & refExclude & "] IS NULL))) ORDER BY " & refIDNo & ";"
                        Case 30
                            ReturnStr = ReturnStr & "((" & refSendCheck & "=1) AND (" & refEmail & " IS NOT NULL) AND ((" & refExclude & "=0) OR (" & refExclude & " IS NULL))) ORDER BY " & refIDNo
                        Case 40
                            ReturnStr = ReturnStr & "((" & refSendCheck & "<>0) AND (" & refEmail & " IS NOT NULL) AND ((" & refExclude & "=0) OR (" & refExclude & " IS NULL))) ORDER BY " & refIDNo
                        Case 50
                            ReturnStr = ReturnStr & "((" & refSendCheck & "=TRUE) AND (" & refEmail & " IS NOT NULL) AND ((" & refExclude & "=FALSE) OR (" & refExclude & " IS NULL))) ORDER BY " & refIDNo
                        Case Else
                            ReturnStr = ReturnStr & "(([" & refSendCheck & "]= 1) AND ([" & refEmail & "] Is Not Null) AND (([" & refExclude & "]=0) OR ([" & refExclude & "] IS NULL))) ORDER BY " & refIDNo & ";"
                    End Select
                End If
            ElseIf intMode = 1 Then
                ' Test sending uses refTestSend and ignores refExclude.
                Select Case dbFileTypeFlag
                    Case 0, 1, 10, 11
                        ReturnStr = ReturnStr & "([" & refTestSend & "]=True) AND ([" & refEmail & "] Is Not Null) ORDER BY " & refIDNo & ";"
                    Case 20, 21
                        ReturnStr = ReturnStr & "([" & refTestSend & "]=1) AND ([" & refEmail & "] Is Not Null) ORDER BY " & refIDNo & ";"
                    Case 30, 40
                        ReturnStr = ReturnStr & "(" & refTestSend & "=1) AND (" & refEmail & " IS NOT NULL) ORDER BY " & refIDNo
                    Case 50
                        ReturnStr = ReturnStr & "(" & refTestSend & "=TRUE) AND (" & refEmail & " IS NOT NULL)  ORDER BY " & refIDNo
                    Case Else
                        ReturnStr = ReturnStr & "([" & refTestSend & "]=1) AND ([" & refEmail & "] Is Not Null) ORDER BY " & refIDNo & ";"
                End Select
            End If
        Catch ex As Exception
        Finally
            ' Assigned in Finally, so the caller receives whatever was built before an exception,
            ' or "" if it failed at once.
            MakeSqlString = ReturnStr
        End Try
    End Function

    ''' <summary>
    ''' Checks the compose form before a send. Returns -1 and focuses the field when the subject is
    ''' blank or whitespace, or when the body is blank and the user cancels the prompt. Returns 0
    ''' otherwise, so an empty body can still be sent after confirmation.
    ''' </summary>
    Function sendCheck() As Int16
        sendCheck = -1
        If FMakeMsg.MailSubject.Text.Trim.Length = 0 Then
            MessageBox.Show("件名を入力して下さい。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            FMakeMsg.MailSubject.Focus()
            Exit Function
        End If
        If FMakeMsg.MailBody.Text.Trim.Length = 0 Then
            Dim ReturnValue As DialogResult = MessageBox.Show("本文が入力されていませんが、送信してよろしいですか？", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If ReturnValue = DialogResult.Cancel Then
                FMakeMsg.MailBody.Focus()
                Exit Function
            End If
        End If
        sendCheck = 0
    End Function
    Function CheckAddress(ByRef tmpText As String) As Int16

        Try
            ' An unset CheckRFC counts as False, which turns on the stricter dot checks below.
            If CheckRFC = Nothing Then
                CheckRFC = False
            End If
            ' Unless CheckRFC is set, "a..b@x" and "a.@x" are rejected before any character is
            ' scanned.
            If CBool(CheckRFC) = False Then
                If tmpText.IndexOf("..") >= 0 Then
                    CheckAddress = -1
                    Exit Function
                End If
                If tmpText.IndexOf(".@") >= 0 Then
                    CheckAddress = -1
                    Exit Function
                End If
            End If

            Dim i As Int16 = 0
            Dim Ary As Int16 = 0
            For i = 1 To tmpText.Length
                ' A non-ASCII character gives a code outside the listed ranges and is rejected. A
                ' code too large for Int16 throws, and the Catch then returns -1.
                Ary = Asc(Mid(tmpText, i, 1))
                Select Case Ary
                    Case &H21    ' !
                    Case &H23    ' #
                    Case &H24    ' $
                    Case &H25    ' %
                    Case &H26    ' &
                    Case &H27    ' '
                    Case &H2A    ' * 
                    Case &H2B    ' +
                    Case &H2D    ' - 
                    Case &H2E    ' . 
                    Case &H2F    ' / 
                    Case &H30 To &H39  ' 0 - 9
                    Case &H3D    ' =
                    Case &H3F    ' ?
                    Case &H40    ' @
                    Case &H41 To &H5A ' A - Z
                    Case &H5E    ' ^
                    Case &H5F    ' _
                    Case &H60    ' `
                    Case &H61 To &H7A ' a - z
                    Case &H7B    ' { 
                    Case &H7C    ' |
                    Case &H7D    ' }
                    Case Else
                        CheckAddress = -1
                        Exit Function
                End Select
            Next
            CheckAddress = 0
        Catch ex As Exception
            CheckAddress = -1
        Finally
            ' The caller's variable is passed ByRef and is emptied on every path, including
            ' success, so the caller must keep its own copy of the address.
            tmpText = ""
        End Try

    End Function
    ''' <summary>
    ''' Runs an unattended send for setting r. It clears the attachments, loads the setting through
    ''' getAccountTableName, and sends the fixed subject and body after CheckEmoji. On any failure
    ''' it returns silently, with no message.
    ''' </summary>
    Sub AutoSendBeginning(ByRef r As String)
        Dim intResult As Int16
        intAttachFileFlag = 0
        strAttachFile(0) = ""
        strAttachFile(1) = ""
        strAttachFile(2) = ""

        intResult = getAccountTableName(r)
        If intResult = -1 Then
            Exit Sub
        End If
        ' Either the fixed subject or the fixed body being empty stops the run, so an automatic
        ' send always has both.
        If strFixedSubject = "" Or strFixedBody = "" Then
            Exit Sub
        End If
        strMailSubject = CheckEmoji(strFixedSubject)
        strMailSubjectORG = strMailSubject
        strMailBody = CheckEmoji(strFixedBody)
        strMailBodyOrg = strMailBody

        ShowSendResult(StartSendMail())
    End Sub

    ''' <summary>
    ''' Sends the prepared subject and body with the setting's WHERE mode, showing the progress in
    ''' FBase, and returns sendMail's result. AutoSendBeginning and FMakeMsg both call it.
    ''' </summary>
    Function StartSendMail() As Int16
        ' Mode 1 queries the search columns through MakeMasterWhere and mode 2 uses the stored
        ' text strWString. Mode 0 leaves MasterWhere unchanged, and MakeSqlString then ignores it.
        If String.IsNullOrEmpty(strWFlag) Then
            strWFlag = 0
        End If
        If strWFlag = 1 Then
            MasterWhere = MakeMasterWhere()
        ElseIf strWFlag = 2 Then
            MasterWhere = strWString
        End If

        Dim WinSize As Size
        WinSize = FBase.ClientSize

        ' The information label is moved and stretched to the window width, and the progress bar
        ' is shown, before sendMail runs, so progress is visible while sending.
        FBase.InformationLabel.Location = New System.Drawing.Point(380, 60)
        FBase.InformationLabel.Size = New System.Drawing.Size(WinSize.Width - 350, 20)
        FBase.ProgressBar1.Visible = True
        RegularFlag = 0
        Return sendMail()
    End Function

    ''' <summary>
    ''' Shows the outcome of sendMail: the counts in FBase.InformationLabel, or the message for its
    ''' error code. AutoSendBeginning and FMakeMsg both call it.
    ''' </summary>
    Sub ShowSendResult(ByVal rv As Int16)
        ' Codes 0 and 290 come from a finished run. The 100s are POP3 failures, the 200s are SMTP
        ' connection and authentication failures, and 300 and 303 are processing failures. Any
        ' other code shows nothing.
        Select Case rv
            Case 0, 290
                ' 290 is a run in which no row was sent. With no successful and no failed sends,
                ' InsertERR tells an empty recipient selection apart from an insert field that has
                ' no value.
                If rtnOK = 0 And rtnERR = 0 Then
                    If InsertERR = 0 Then
                        MessageBox.Show("送信先が1件も選択されていません。" & vbCrLf & "送信先一覧のSENDCHECKが選択されているか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("挿入文字で設定しているフィールドに値がありません。" & vbCrLf & "挿入文字の設定を変更するか挿入文字の値を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' Red text marks a run with at least one failed send, even when other sends
                    ' succeeded.
                    If rtnERR > 0 Then
                        FBase.InformationLabel.ForeColor = Color.Red
                    Else
                        FBase.InformationLabel.ForeColor = Color.Black
                    End If
                    ' Start and end times use 24-hour HH:mm:ss format and are followed by the
                    ' success and failure counts.
                    FBase.InformationLabel.Text = "送信開始時間: " & String.Format("{0:HH:mm:ss}", startTime) & "  送信終了時刻: " & String.Format("{0:HH:mm:ss}", endTime) & "  / 正常送信数: " & rtnOK & "  異常送信数: " & rtnERR
                End If

            Case 100
                MessageBox.Show("POP3サーバーへの接続に失敗しました。" & vbCrLf & "送信設定のPOP3サーバー名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 101
                MessageBox.Show("POP3のユーザー名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 102
                MessageBox.Show("POP3のユーザー名又はパスワードを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 200
                MessageBox.Show("SMTPサーバー名ならびにポート番号を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 201
                MessageBox.Show("SMTPサーバーに接続できません。" & vbCrLf & "送信設定のSMTPサーバー名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case 202
                MessageBox.Show("EHLOコマンドが拒否されました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 203
                MessageBox.Show("HELOコマンドが拒否されました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 204
                MessageBox.Show("SSL接続の送信処理でSMTPサーバーに接続できません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 211
                MessageBox.Show("SMTP認証(PLAN)に失敗しました。" & vbCrLf & "SMTPサーバーがPLANの認証をサポートいるか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 221
                MessageBox.Show("SMTP認証(LOGIN)に失敗しました。" & vbCrLf & "SMTPサーバーがLOGINの認証をサポートいるか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 222
                MessageBox.Show("SMTP認証(LOGIN)に失敗しました。" & vbCrLf & "SMTPのアカウントを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 223
                MessageBox.Show("SMTP認証(LOGIN)に失敗しました。" & vbCrLf & "SMTPのアカウント又はパスワードを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 231
                MessageBox.Show("SMTP認証(CRAM-MD5)に失敗しました。" & vbCrLf & "SMTPサーバーがCRAM-MD5の認証をサポートいるか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 232
                MessageBox.Show("SMTP認証(CRAM-MD5)に失敗しました。" & vbCrLf & "SMTPのアカウント又はパスワードを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 251
                MessageBox.Show("SMTP認証(CRAM-MD5)に失敗しました。" & vbCrLf & "SMTPのアカウント又はパスワードを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 252
                MessageBox.Show("SMTP認証(CRAM-MD5)に失敗しました。" & vbCrLf & "SMTPのアカウント又はパスワードを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 300
                ' Only for data source types 10 and 11 does the message point at the Excel data
                ' fields used for send and test selection.
                Select Case dbFileTypeFlag
                    Case 10, 11
                        MessageBox.Show("メール送信のプロセスでエラーが発生しました。" & vbCrLf & vbCrLf & "データファイルがExcelの場合、送信先選択として指定したフィールド、又は、テスト送信先で指定したフィールドのデータを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case Else
                        MessageBox.Show("メール送信のプロセスで原因不明のエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            Case 303
                MessageBox.Show("HTML形式のメールには、本文に<body>などのタグが必要です。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub
End Module
