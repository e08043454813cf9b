' Checks a mail draft before sending, then builds each recipient's message from it and appends
' that message to the shared strMailMessage. SendBeginningPre stores the subject and body in
' strMailSubject and strMailBody only after every check passes, and setSendMessagePre reads those
' fields for each recipient. For HTML mail, the body is split around its body tag using
' HtmlBodyStart, so a member number line and makeText output land just inside "<body>". Insertion
' variables are replaced through ReplaceString, and the results are written back to the shared
' fields. Small helpers map a file extension to a MIME type and strip a path down to its file
' name.
Imports System.Data.OleDb
Imports System.Drawing.Imaging.ImageFormat
Imports System.IO
Imports System.Drawing
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Util.Store

Partial Module Module1

    ''' <summary>
    ''' Maps the file's extension to a MIME type, ignoring letter case through LCase. "Report.PDF"
    ''' yields "application/pdf".
    ''' </summary>
    Public Function GetMime(ByRef fileName As String) As String
        ' All characters after the last dot are compared, so "photo.jpeg" compares "jpeg".
        ' With no dot, the whole name is used.
        Dim extension As String = LCase(Mid(fileName, InStrRev(fileName, ".") + 1))
        Select Case extension
            Case "bmp" : Return "image/x-bmp"
            Case "jpg", "jpeg" : Return "image/jpeg"
            Case "gif" : Return "image/gif"
            Case "ico" : Return "image/x-icon"
            Case "xls" : Return "application/vnd.ms-excel"
            Case "doc" : Return "application/msword"
            Case "xlsx" : Return "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet"
            Case "docx" : Return "application/vnd.openxmlformats-officedocument.wordprocessingml.document"
            Case "pdf" : Return "application/pdf"
            Case "txt" : Return "text/plain"
            Case "csv" : Return "application/vnd.ms-excel"
            Case "wav" : Return "audio/x-wav"
            Case "swa" : Return "application/x-director"
            Case "rpm" : Return "audio/x-pn-realaudio-plugin"
            Case "mpa" : Return "audio/mpeg"
            Case "mp2" : Return "audio/mpeg"
            Case "mp3" : Return "audio/mpeg"
            Case "zip" : Return "application/zip"
            Case "tar" : Return "application/x-tar"
            Case "sit" : Return "application/x-stuffit"
            Case "jar" : Return "application/java-archive"
            ' Any extension not listed, including an empty one from a name ending in ".", falls
            ' back to the generic binary type.
            Case Else : Return "application/octet-stream"
        End Select

    End Function

    ''' <summary>
    ''' The position right after the "<body ...>" tag and the line break (CRLF or LF) that may
    ''' follow it; 1 when no ">" follows "<body". sendMail and setSendMessagePre split the HTML body
    ''' here.
    ''' </summary>
    Public Function HtmlBodyStart(ByVal body As String) As Short
        ' When "<body" is missing, InStr returns 0, so the search for ">" starts at position 4.
        ' CShort raises an OverflowException if the position exceeds 32767, so very long bodies
        ' fail here.
        Dim pos As Short = CShort(InStr(InStr(1, body, "<body") + 4, body, ">") + 1)
        ' Mid returns an empty string past the end of the text, so a ">" at the very end simply
        ' returns pos.
        If Mid(body, pos, 2) = vbCrLf Then Return pos + 2S
        If Mid(body, pos, 1) = vbLf Then Return pos + 1S
        Return pos
    End Function

    ' パスを使わず、ファイル名のみを返す
    Public Function getFileName(ByRef FilePath As String) As String
        ' LastIndexOfAny yields -1 when there is no separator, so Substring(0) returns the whole
        ' string. Both "\" and "/" count, so "a/b\c.txt" gives "c.txt".
        Dim pathPos As Integer = 0
        Try
            '値がない場合 -1を返す
            pathPos = FilePath.LastIndexOfAny(New Char() {"\"c, "/"c})
        Catch ex As Exception
        End Try
        Return FilePath.Substring(pathPos + 1)
    End Function
    ''' <summary>
    ''' Builds one recipient's message and appends it to strMailMessage, so repeated calls
    ''' accumulate messages. tmpID is the member number, and the four send fields feed makeText.
    ''' </summary>
    Public Function setSendMessagePre(ByRef tmpID As Integer, ByRef strMailAddress As String, ByRef sendName As String, ByRef sendCompany As String, ByRef sendDepartment As String, ByRef sendTitle As String) As Short

        ' Clears the insertion error counter before ReplaceString runs for this recipient.
        InsertERR = 0

        Dim Subject As Object
        If InStr(strMailSubject, vbCrLf) > 0 Then
            Subject = RTrim(Mid(strMailSubject, 1, InStr(strMailSubject, vbCrLf) - 1))
        Else
            If InStr(strMailSubject, Chr(13)) > 0 Then
                Subject = RTrim(Mid(strMailSubject, 1, InStr(strMailSubject, Chr(13)) - 1))
            Else
                If InStr(strMailSubject, Chr(10)) > 0 Then
                    Subject = RTrim(Mid(strMailSubject, 1, InStr(strMailSubject, Chr(10)) - 1))
                Else
                    Subject = RTrim(strMailSubject)
                End If
            End If
        End If
        ' The HTML body is split in three. Part 0 runs through the line break after the "<body"
        ' tag, part 1 is the inner body, and part 2 starts at "</body>". Example: "<body" at 10,
        ' ">" at 15 and a line break at 16–17 give a start position of 18. A line break directly
        ' after ">" is optional.
        If MailType = -1 Then
            ' HTML形式

            intBodyStartPos = HtmlBodyStart(strMailBody)
            ' This is the position just before "</body>", so part 2 begins at the tag itself. With
            ' "</body>" at 100, the end position is 99, part 1 is Mid(body, 18, 82), covering
            ' characters 18 to 99, and part 2 starts at 100.
            lngBodyEndPos = InStr(1, strMailBody, "</body>") - 1
            ' If "</body>" is missing, the end position is -1 and Mid gets a negative length and
            ' raises an error. Resume Next skips that assignment, so the failed part keeps the
            ' value it had before.
            On Error Resume Next
            strMailBodyPart(0) = Left(strMailBody, intBodyStartPos - 1)
            strMailBodyPart(1) = Mid(strMailBody, intBodyStartPos, (lngBodyEndPos - intBodyStartPos) + 1)
            strMailBodyPart(2) = Mid(strMailBody, lngBodyEndPos + 1)
            On Error GoTo 0
        End If
        Dim rMember As String
        If sendMemberFlag = -1 Then
            If MailType = 0 Then
                ' The number is zero-padded to MemberFormat digits and never truncated. With a
                ' width of 5, id 42 becomes "00042", and id 123456 stays six digits. Text mail
                ' follows it with a blank line, while HTML mail uses two <br /> tags.
                rMember = memberText & " " & tmpID.ToString.PadLeft(CInt(MemberFormat), "0"c) & vbCrLf & vbCrLf
            Else
                rMember = memberText & " " & tmpID.ToString.PadLeft(CInt(MemberFormat), "0"c) & "<br /><br />" & vbCrLf
            End If
        Else
            rMember = ""
        End If
        Dim rMemberTxt As String
        If importFlag = -1 Then
            ' Recipient details are only added when import mode is on (-1). Otherwise the line is
            ' empty, so the concatenations below still work.
            rMemberTxt = makeText(sendName, sendCompany, sendDepartment, sendTitle)
        Else
            rMemberTxt = ""
        End If

        If MailType = 0 Then
            ' テキスト形式
            If InsertFlag > 0 Then strMailBody = ReplaceString(strMailBody)
            ' Line-break normalisation via setNewLineCode runs only when CheckStatusQuo is off.
            If Not CBool(CheckStatusQuo) Then
                ' Without insertion, every recipient gets the same body, so it is converted once
                ' and cached in strRegularMailBody, with RegularFlag set to 1. With insertion, the
                ' cache is cleared each call because the body differs per recipient.
                If InsertFlag = 0 And RegularFlag = 0 Then
                    strRegularMailBody = setNewLineCode(strMailBody)
                    RegularFlag = 1
                Else
                    If InsertFlag > 0 Then
                        strRegularMailBody = ""
                        RegularFlag = 0
                    End If
                End If
                ' When mobile checking is on, the body is only converted if checkMobileAddress
                ' returns 0 for this address. Any other result leaves strMailBody as it stands.
                If CBool(CheckMobile) Then
                    Dim intMCheck As Short
                    intMCheck = checkMobileAddress(strMailAddress)
                    If intMCheck = 0 Then
                        If RegularFlag = 1 Then
                            strMailBody = strRegularMailBody
                        Else
                            strMailBody = setNewLineCode(strMailBody)
                        End If
                    End If
                Else
                    If RegularFlag = 1 Then
                        strMailBody = strRegularMailBody
                    Else
                        strMailBody = setNewLineCode(strMailBody)
                    End If
                End If
            End If
        Else

            ' HTML形式
            If InsertFlag > 0 Then
                ' Only the inner body is passed to ReplaceString, so the head and the body tags
                ' themselves are never altered.
                strMailBodyPart(1) = ReplaceString(strMailBodyPart(1))
            Else
                strMailBodyPart(1) = strMailBodyPart(1)
            End If

        End If
        ' The subject is replaced after the body and stored back into the shared field.
        If InsertFlag > 0 Then strMailSubject = ReplaceString(strMailSubject)

        ' The header is reset for each message.
        strMailHeader = ""
        ' The zero and positive branches build the same text. A negative intAttachFileFlag matches
        ' neither branch, so nothing is appended.
        If intAttachFileFlag = 0 Then
            If MailType = 0 Then
                strMailMessage = strMailMessage & rMember & rMemberTxt & strMailBody & vbCrLf
            Else
                ' The split parts are only used when a member line, recipient details or insertion
                ' applies. Otherwise the untouched HTML body is appended whole, because parts 0 to
                ' 2 would just rebuild it.
                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                    strMailMessage = strMailMessage & strMailBodyPart(0) & rMember & rMemberTxt & strMailBodyPart(1) & vbCrLf
                Else
                    strMailMessage = strMailMessage & strMailBody & vbCrLf
                End If
            End If
            ' Part 2 closes the document from "</body>" onward and is only needed when the body
            ' was rebuilt from parts.
            If MailType = -1 And (sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0) Then
                strMailMessage = strMailMessage & strMailBodyPart(2) & vbCrLf
            End If
        Else
            If intAttachFileFlag > 0 Then
                If MailType = 0 Then
                    strMailMessage = strMailMessage & rMember & rMemberTxt & strMailBody & vbCrLf
                Else
                    If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                        strMailMessage = strMailMessage & strMailBodyPart(0) & rMember & rMemberTxt & strMailBodyPart(1) & vbCrLf
                    Else
                        strMailMessage = strMailMessage & strMailBody & vbCrLf
                    End If
                End If
                If MailType = -1 And (sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0) Then
                    strMailMessage = strMailMessage & strMailBodyPart(2) & vbCrLf
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Stops at the first check that fails or that the user declines, and in that case the stored
    ''' subject and body keep their earlier values. MailType 0 means text mail and -1 means HTML
    ''' mail.
    ''' </summary>
    Public Sub SendBeginningPre(ByRef MailSubjectText As String, ByRef MailBodyText As String)

        If MailType = 0 Then
            ' テキスト形式
            If MailBodyText.IndexOf("</") > 0 Then
                If MessageBox.Show("テキスト形式で送信しますが、メール本文にHTMLのタグが存在します。" & vbCrLf & "このまま送信してよろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            ' HTML形式
            If MailBodyText.IndexOf("<body") < 0 Then
                MessageBox.Show("<body>タグが存在しないか、小文字ではありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If MailBodyText.IndexOf("</body>") < 0 Then
                MessageBox.Show("</body>タグが存在しないか、小文字ではありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If MailBodyText.IndexOf("</") < 0 Then
                If MessageBox.Show("HTML形式で送信しますが、メール本文にHTMLのタグが存在しないようです。" & vbCrLf & "このまま送信してよろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If


        End If

        ' Variables are checked in groups of five: ①–⑤ gives 1, ⑥–⑩ gives 2, ⑪–⑮ gives 3 and ⑯–⑳
        ' gives 4. Each group requires InsertFlag to be at least its group number. For example,
        ' InsertFlag 1 with "\⑦" in the subject sets Flag to 2, and since 1 < 2 the warning
        ' appears.
        Dim Flag As Short = 0
        ' The ElseIf chain stops at the first variable found in a group, since one match is enough
        ' to set the group.
        If InStr(MailBodyText, "\①") > 0 Or InStr(MailSubjectText, "\①") > 0 Then
            Flag = 1
        ElseIf InStr(MailBodyText, "\②") > 0 Or InStr(MailSubjectText, "\②") > 0 Then
            Flag = 1
        ElseIf InStr(MailBodyText, "\③") > 0 Or InStr(MailSubjectText, "\③") > 0 Then
            Flag = 1
        ElseIf InStr(MailBodyText, "\④") > 0 Or InStr(MailSubjectText, "\④") > 0 Then
            Flag = 1
        ElseIf InStr(MailBodyText, "\⑤") > 0 Or InStr(MailSubjectText, "\⑤") > 0 Then
            Flag = 1
        End If
        If Flag = 1 And InsertFlag < 1 Then
            ' Here OK cancels the send and Cancel continues anyway, matching the dialog text.
            If MessageBox.Show("送信設定で挿入文字の使用数が0個に設定されていますが、件名又は本文に挿入文字の変数（\①～\⑤）" & vbCrLf & "が存在します。" & vbCrLf & "このまま送信すると変数（\①～\⑤）が、そのまま表示されたメールとなりますので送信を中止します。" & vbCrLf & "送信設定で挿入文字の使用数の確認を行ってください。" & vbCrLf & "尚、構わず送信する場合はキャンセルしてください。", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then Exit Sub
        End If

        ' Flag keeps its earlier value if nothing in this group matches, so the check below only
        ' fires for a real match in this group.
        If InStr(MailBodyText, "\⑥") > 0 Or InStr(MailSubjectText, "\⑥") > 0 Then
            Flag = 2
        ElseIf InStr(MailBodyText, "\⑦") > 0 Or InStr(MailSubjectText, "\⑦") > 0 Then
            Flag = 2
        ElseIf InStr(MailBodyText, "\⑧") > 0 Or InStr(MailSubjectText, "\⑧") > 0 Then
            Flag = 2
        ElseIf InStr(MailBodyText, "\⑨") > 0 Or InStr(MailSubjectText, "\⑨") > 0 Then
            Flag = 2
        ElseIf InStr(MailBodyText, "\⑩") > 0 Or InStr(MailSubjectText, "\⑩") > 0 Then
            Flag = 2
        End If
        If Flag = 2 And InsertFlag < 2 Then
            If MessageBox.Show("送信設定で挿入文字の使用数が5個以下に設定されていますが、件名又は本文に挿入文字の変数（\⑥～\⑩）" & vbCrLf & "が存在します。" & vbCrLf & "このまま送信すると変数（\⑥～\⑩）が、そのまま表示されたメールとなりますので送信を中止します。" & vbCrLf & "送信設定で挿入文字の使用数の確認を行ってください。" & vbCrLf & "尚、構わず送信する場合はキャンセルしてください。", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then Exit Sub
        End If

        If InStr(MailBodyText, "\⑪") > 0 Or InStr(MailSubjectText, "\⑪") > 0 Then
            Flag = 3
        ElseIf InStr(MailBodyText, "\⑫") > 0 Or InStr(MailSubjectText, "\⑫") > 0 Then
            Flag = 3
        ElseIf InStr(MailBodyText, "\⑬") > 0 Or InStr(MailSubjectText, "\⑬") > 0 Then
            Flag = 3
        ElseIf InStr(MailBodyText, "\⑭") > 0 Or InStr(MailSubjectText, "\⑭") > 0 Then
            Flag = 3
        ElseIf InStr(MailBodyText, "\⑮") > 0 Or InStr(MailSubjectText, "\⑮") > 0 Then
            Flag = 3
        End If
        If Flag = 3 And InsertFlag < 3 Then
            If MessageBox.Show("送信設定で挿入文字の使用数が10個以下に設定されていますが、件名又は本文に挿入文字の変数（\⑪～\⑮）" & vbCrLf & "が存在します。" & vbCrLf & "このまま送信すると変数（\⑪～\⑮）が、そのまま表示されたメールとなりますので送信を中止します。" & vbCrLf & "送信設定で挿入文字の使用数の確認を行ってください。" & vbCrLf & "尚、構わず送信する場合はキャンセルしてください。", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then Exit Sub
        End If

        If InStr(MailBodyText, "\⑯") > 0 Or InStr(MailSubjectText, "\⑯") > 0 Then
            Flag = 4
        ElseIf InStr(MailBodyText, "\⑰") > 0 Or InStr(MailSubjectText, "\⑰") > 0 Then
            Flag = 4
        ElseIf InStr(MailBodyText, "\⑱") > 0 Or InStr(MailSubjectText, "\⑱") > 0 Then
            Flag = 4
        ElseIf InStr(MailBodyText, "\⑲") > 0 Or InStr(MailSubjectText, "\⑲") > 0 Then
            Flag = 4
        ElseIf InStr(MailBodyText, "\⑳") > 0 Or InStr(MailSubjectText, "\⑳") > 0 Then
            Flag = 4
        End If
        If Flag = 4 And InsertFlag < 4 Then
            If MessageBox.Show("送信設定で挿入文字の使用数が15個以下に設定されていますが、件名又は本文に挿入文字の変数（\⑯～\⑳）" & vbCrLf & "が存在します。" & vbCrLf & "このまま送信すると変数（\⑯～\⑳）が、そのまま表示されたメールとなりますので送信を中止します。" & vbCrLf & "送信設定で挿入文字の使用数の確認を行ってください。" & vbCrLf & "尚、構わず送信する場合はキャンセルしてください。", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then Exit Sub
        End If


        ' Clears the insertion error counter before the subject and body are handed on.
        InsertERR = 0

        ' These shared fields are what setSendMessagePre reads. They are only written once every
        ' check above has passed.
        strMailSubject = MailSubjectText
        strMailBody = MailBodyText
    End Sub
End Module
