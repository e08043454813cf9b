' Prepares pieces of an outgoing mail message, working mostly through module-level state rather
' than parameters. Text is rewrapped to a byte width. Use of numbered markers in the original body
' and subject is recorded in iStrUse. Attachment paths become hand-built MIME part text in
' strAttachMessage. setSendAttachFile fills strAttachFile and intAttachFileFlag and builds the
' parts at once, while setSendAttachMessage rebuilds them from those same arrays, so those arrays
' must be filled before it is called. Both attachment builders reset blnAscFlg, which marks each
' part whose file name was written as an encoded word.
Option Strict Off
Option Explicit On
Imports MimeKit
Imports MailKit
Imports MailKit.Net.Smtp
Imports MailKit.Net.Imap
Imports MailKit.Search
Imports MailKit.Security
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Util.Store

Partial Module Module1
	
    ''' <summary>
    ''' Returns 1 when strCheckData ends with one of the listed suffixes and 0 otherwise. The match
    ''' is case-sensitive, so an address with upper-case letters in its domain returns 0. A Nothing
    ''' argument throws inside the Try, and the function returns the 0 assigned first.
    ''' </summary>
    Function checkMobileAddress(ByVal strCheckData As String) As Short

        checkMobileAddress = 0

        Try

            If strCheckData.EndsWith("@docomo.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@ezweb.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@softbank.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@i.softbank.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@disney.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith(".vodafone.ne.jp") Then
                ' This suffix and the next two start with a dot or have no separator at all, so
                ' they match any host name that ends in that text, not only the exact domain after
                ' the @.
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("ido.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("tu-ka.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@emnet.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith(".pdx.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@moco.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@mopera.net") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@mopera.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@docomo.blackberry.com") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@i.pakeo.ne.jp") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@willcom.com") Then
                checkMobileAddress = 1
            ElseIf strCheckData.EndsWith("@emnet.ne.jp") Then
                checkMobileAddress = 1
            Else
                checkMobileAddress = 0
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Rewraps text so that no output line runs past intNewLinePosition Shift_JIS bytes, counted
    ''' from the last break. Lines already within that width are copied unchanged. Each longer
    ''' source line is handled by one of three strategies, chosen by comparing its byte count with
    ''' its character count: all single-byte, all double-byte, or mixed. Every output line,
    ''' including the last, ends with CRLF, so an empty input yields a single CRLF.
    ''' </summary>
    Public Function setNewLineCode(ByVal strTextData As String) As String

        Dim intNextWord As Integer
        Dim intNextIhan As Integer
        Dim strLastStr As String
        Dim intGetLoc As Integer

        ' Starts as Nothing. The comparison with "" after each line treats Nothing as empty, so
        ' the first line is assigned rather than appended.
        setNewLineCode = Nothing

        Try

            Dim strArr() As String
            ' CRLF, bare CR and bare LF (a TextBox under Mono) each end one line, and each line is
            ' rewritten with CRLF.
            strArr = strTextData.Split({vbCrLf, vbCr, vbLf}, StringSplitOptions.None)

            Dim intCnt As Long = 0
            Dim intLineLen As Long = 0
            Dim intStrLen As Long = 0

            For Each strLine In strArr

                Dim sjis As System.Text.Encoding

                ' Shift_JIS counts half-width characters as one byte and full-width ones as two,
                ' and that is the unit the width limit is measured in.
                sjis = System.Text.Encoding.GetEncoding("Shift_JIS")

                Dim txt As String = Nothing

                intLineLen = sjis.GetByteCount(strLine)
                intStrLen = strLine.Length

                ' Only lines wider than the limit are rewrapped. The rest fall through to the
                ' plain copy at the end of this If.
                If intLineLen > intNewLinePosition Then
                    ' When the byte count equals the character count, every character is
                    ' single-byte, so the line is wrapped at spaces like ordinary word wrap.
                    If intStrLen = intLineLen Then

                        ' intCurOffset is the 1-based column of the current character, and
                        ' intLastKuLen is the column where the current output line began. So
                        ' intNewLinePosition + intLastKuLen is the last column allowed on the
                        ' current output line.
                        Dim intCurOffset As Integer = 0
                        Dim intLastKuLen As Integer = 0
                        For intCnt2 As Integer = 0 To intStrLen - 1

                            Dim intSpaceFlag As Integer = 0
                            Dim strChar As Char = strLine.Chars(intCnt2)
                            intCurOffset = intCurOffset + 1

                            ' Scans forward for the next space. intNextWord ends up as that
                            ' space's 1-based column, which is one past the end of the word that
                            ' follows.
                            Dim intBackOffset As Integer = intCurOffset
                            For intCnt3 As Integer = intCnt2 + 1 To intStrLen - 1
                                If intSpaceFlag = 0 And strLine.Chars(intCnt3) = " "c Then
                                    intSpaceFlag = intCnt3
                                    intNextWord = intBackOffset + 1
                                    Exit For
                                End If
                                intBackOffset = intBackOffset + 1
                            Next

                            ' Example with a limit of 10 and the line "aaaa bbbb cccc": at the
                            ' space in column 5, the next space is in column 10, which is not past
                            ' 10, so the space is kept. At the space in column 10, no space
                            ' follows and the line's 14 bytes reach the limit, so that space
                            ' becomes the break, giving "aaaa bbbb" and then "cccc".
                            If intSpaceFlag = 0 Then
                                ' When no later space exists, a space turns into the break if the
                                ' whole line's width reaches the current limit. intLastKuLen is
                                ' not moved in this case.
                                If strChar = " "c And intLineLen >= intNewLinePosition + intLastKuLen Then
                                    If strChar = " "c Then
                                        txt = txt & vbCrLf
                                    Else
                                        txt = txt & strChar & vbCrLf
                                    End If
                                Else
                                    txt = txt & strChar
                                End If
                            Else
                                ' A space is replaced by the break when the word after it would
                                ' end past the limit. intLastKuLen then moves to the column just
                                ' before the space, so the next line is measured from there.
                                If strChar = " "c And intNextWord > intNewLinePosition + intLastKuLen Then
                                    If strChar = " "c Then
                                        txt = txt & vbCrLf
                                    Else
                                        txt = txt & strChar & vbCrLf
                                    End If
                                    intLastKuLen = intCurOffset - 1
                                Else
                                    txt = txt & strChar
                                End If
                            End If

                        Next
                    ElseIf intStrLen * 2 = intLineLen Then

                        Dim intGyoSu As Integer = Int(intLineLen / intNewLinePosition)
                        ' The Double produced by / is rounded on assignment, half to even. A limit
                        ' of 21 gives 10 characters per chunk, and 23 gives 12.
                        Dim intNewLinePosition2 As Integer = intNewLinePosition / 2

                        Dim intCnt2 As Integer = 0
                        Dim intCntMax As Integer = intStrLen
                        ' Example with a limit of 20 (10 characters) and a 25-character line:
                        ' chunks 0–9 and 10–19 are appended. At 20, looking up character 30 is out
                        ' of range, so the catch appends characters 20–24 and the counter jumps to
                        ' 30, which ends the loop.
                        Do Until intCntMax - 1 < intCnt2
                            If intCntMax - 1 > intCnt2 Then
                                Try
                                    ' Looks at the character just after this chunk. Reading beyond
                                    ' the end of the line throws, and the catch then appends the
                                    ' rest of the line as the final chunk.
                                    strLastStr = strLine.Chars(intCnt2 + intNewLinePosition2)
                                    Select Case strLastStr
                                        ' These characters must not begin a line, so the chunk is
                                        ' shortened by one and the counter pulled back by one. The
                                        ' last character of the chunk moves down to start the next
                                        ' line, directly in front of the listed character.
                                        Case "。", "、", "ぁ", "ぃ", "ぅ", "ぇ", "ぉ", "っ", "ゃ", "ゅ", "ょ", "ゎ", "ァ", "ィ", "ゥ", "ェ", "ォ", "ッ", "ャ", "ュ", "ョ", "ヮ", "」", "ー"
                                            txt = txt & vbCrLf & strLine.Substring(intCnt2, intNewLinePosition2 - 1)
                                            intCnt2 = intCnt2 - 1
                                        Case Else
                                            txt = txt & vbCrLf & strLine.Substring(intCnt2, intNewLinePosition2)
                                    End Select
                                Catch ex As Exception
                                    txt = txt & vbCrLf & strLine.Substring(intCnt2)
                                End Try
                                ' Each chunk is prefixed with CRLF, so the break before the first
                                ' chunk is removed here. txt starts as Nothing, which concatenates
                                ' as empty.
                                If txt.StartsWith(vbCrLf) Then txt = txt.Substring(2)
                            Else
                                ' Reached when exactly one character is left. With a positive
                                ' chunk size the test below is false, and that last character is
                                ' appended after a break.
                                intStrLen = strLine.Length

                                If Not (intStrLen - 1 < intCnt2 + intNewLinePosition2) Then
                                    txt = txt & vbCrLf & strLine.Substring(intCnt2 + intNewLinePosition2)
                                Else
                                    txt = txt & vbCrLf & strLine.Substring(intCnt2)
                                End If
                            End If
                            ' Advances one chunk. After a shortened chunk, the pull-back above
                            ' makes this a net move of one character fewer.
                            intCnt2 = intNewLinePosition2 + intCnt2
                        Loop
                    Else
                        ''●1-②段落ごと1-2byteの処理

                        Dim intCurOffset As Integer = 0
                        ' intCurOffset totals the Shift_JIS bytes up to and including the current
                        ' character. intLastKuLen holds the byte offset where the current output
                        ' line began. intCurOffset2 is a scratch offset advanced during
                        ' look-ahead.
                        Dim intLastKuLen As Integer = 0
                        Dim intCurOffset2 As Integer = 0
                        Dim i As Integer = 0
                        For intCnt2 As Integer = 0 To intStrLen - 1

                            Dim intSpaceFlag As Integer = 0
                            Dim intIhanFlag As Integer = 0
                            Dim strChar As Char = strLine.Chars(intCnt2)
                            ' These hold the byte widths of this character and the next one. Past
                            ' the end of the line, the next character becomes a null with width 0,
                            ' so the last character takes the same path as one followed by a
                            ' full-width character.
                            Dim i2Byte As Byte = sjis.GetByteCount(strChar)

                            Dim strChar2 As Char
                            Dim i2Byte2 As Byte

                            Try
                                strChar2 = strLine.Chars(intCnt2 + 1)
                                i2Byte2 = sjis.GetByteCount(strChar2)

                            Catch ex As Exception
                                strChar2 = ControlChars.NullChar
                                i2Byte2 = 0
                            End Try

                            intCurOffset = intCurOffset + i2Byte
                            intCurOffset2 = intCurOffset

                            '●1-2byte
                            If i2Byte = 1 Then
                                If i2Byte2 = 1 Then
                                    ' A space between two single-byte characters is a candidate
                                    ' break point. The look-ahead finds the next space and the
                                    ' next full-width character and records a byte offset for
                                    ' each. Because intCurOffset2 grows by one per scanned
                                    ' character, these offsets count every character passed over
                                    ' as one byte.
                                    If strChar = " "c Then

                                        For intCnt3 As Integer = intCnt2 + 1 To intStrLen - 1
                                            If intSpaceFlag = 0 And strLine.Chars(intCnt3) = " "c Then
                                                intSpaceFlag = intCnt3
                                                intNextWord = intCurOffset2 + 1
                                            End If
                                            If intIhanFlag = 0 And sjis.GetByteCount(strLine.Chars(intCnt3)) = 2 Then
                                                intIhanFlag = intCnt3
                                                intNextIhan = intCurOffset2 + 2
                                            End If
                                            If intSpaceFlag > 0 And intIhanFlag > 0 Then
                                                Exit For
                                            End If
                                            intCurOffset2 = intCurOffset2 + 1
                                        Next
                                        ' intGetLoc becomes the offset of whichever boundary comes
                                        ' first in the line, or 0 when neither exists. A break is
                                        ' allowed before a full-width character as well as at a
                                        ' space.
                                        If intSpaceFlag = 0 And intIhanFlag > 0 Then
                                            intGetLoc = intNextIhan
                                        ElseIf intSpaceFlag > 0 And intIhanFlag = 0 Then
                                            intGetLoc = intNextWord
                                        ElseIf intSpaceFlag = 0 And intIhanFlag = 0 Then
                                            intGetLoc = 0
                                        ElseIf intSpaceFlag > intIhanFlag Then
                                            intGetLoc = intNextIhan
                                        ElseIf intSpaceFlag < intIhanFlag Then
                                            intGetLoc = intNextWord
                                        End If
                                        ' If that next boundary would land past the allowed width,
                                        ' the space itself is replaced by CRLF, and the new line
                                        ' is measured from the current offset.
                                        If intGetLoc > intNewLinePosition + intLastKuLen Then

                                            txt = txt & vbCrLf
                                            intLastKuLen = intCurOffset
                                        Else
                                            If intGetLoc > intNewLinePosition + intLastKuLen Then
                                            Else
                                                txt = txt & strChar
                                            End If
                                        End If
                                    Else
                                        txt = txt & strChar
                                    End If
                                Else
                                    ' This is a single-byte character followed by a full-width
                                    ' one, or the last character of the line. Once the running
                                    ' offset passes the limit, the break goes after this
                                    ' character, so the full-width character starts the new line.
                                    If intCurOffset > intNewLinePosition + intLastKuLen Then
                                        txt = txt & strChar & vbCrLf
                                        intLastKuLen = intCurOffset
                                    Else
                                        If intCurOffset > intNewLinePosition + intLastKuLen Then
                                        Else
                                            txt = txt & strChar
                                        End If
                                    End If
                                End If
                            Else
                                ' This is a full-width character followed by a single-byte one.
                                ' The same look-ahead as above decides whether the next boundary
                                ' falls past the limit, and if it does, the break is placed right
                                ' after this character.
                                If i2Byte2 = 1 Then

                                    For intCnt3 As Integer = intCnt2 + 1 To intStrLen - 1
                                        If intSpaceFlag = 0 And strLine.Chars(intCnt3) = " "c Then
                                            intSpaceFlag = intCnt3
                                            intNextWord = intCurOffset2 + 1
                                        End If
                                        If intIhanFlag = 0 And sjis.GetByteCount(strLine.Chars(intCnt3)) = 2 Then
                                            intIhanFlag = intCnt3
                                            intNextIhan = intCurOffset2 + 2
                                        End If
                                        If intSpaceFlag > 0 And intIhanFlag > 0 Then
                                            Exit For
                                        End If
                                        intCurOffset2 = intCurOffset2 + 1
                                    Next

                                    If intSpaceFlag = 0 And intIhanFlag > 0 Then
                                        intGetLoc = intNextIhan
                                    ElseIf intSpaceFlag > 0 And intIhanFlag = 0 Then
                                        intGetLoc = intNextWord
                                    ElseIf intSpaceFlag = 0 And intIhanFlag = 0 Then
                                        intGetLoc = 0
                                    ElseIf intSpaceFlag > intIhanFlag Then
                                        intGetLoc = intNextIhan
                                    ElseIf intSpaceFlag < intIhanFlag Then
                                        intGetLoc = intNextWord
                                    End If
                                    If intGetLoc > intNewLinePosition + intLastKuLen Then
                                        txt = txt & strChar & vbCrLf
                                        intLastKuLen = intCurOffset
                                    Else
                                        If intGetLoc > intNewLinePosition + intLastKuLen Then
                                        Else
                                            ' When a boundary exists ahead within the width, the
                                            ' character is simply appended. When there is none
                                            ' (intGetLoc 0), the character is appended and
                                            ' intLastKuLen moves up to the current offset, so
                                            ' later width checks count from here.
                                            If intGetLoc > 0 Then
                                                txt = txt & strChar
                                            Else
                                                If intLineLen > intLastKuLen Then
                                                    txt = txt & strChar
                                                    intLastKuLen = intCurOffset
                                                End If
                                            End If
                                        End If
                                    End If
                                Else
                                    ' This is two full-width characters in a row. When this
                                    ' character would pass the limit, the break goes before it,
                                    ' and intLastKuLen is set to intCurOffset − 2, so the
                                    ' character counts as the first two bytes of the new line.
                                    If intCurOffset > intNewLinePosition + intLastKuLen Then
                                        txt = txt & vbCrLf & strChar
                                        intLastKuLen = intCurOffset - 2
                                    Else
                                        If intCurOffset > intNewLinePosition + intLastKuLen Then
                                        Else
                                            ' Within 3 bytes of the limit, if the next character
                                            ' is one that must not start a line, the break is
                                            ' taken early, before this character, so the two move
                                            ' down together. Example: with limit 20 and line start
                                            ' 0, this character ends at byte 18 and the next is
                                            ' "。". Since 18 ≥ 17, CRLF is written before this
                                            ' character and intLastKuLen becomes 16.
                                            If intCurOffset >= intNewLinePosition + intLastKuLen - 3 Then

                                                Select Case strChar2
                                                    Case "、"c, "。"c, "」"c, "ぁ"c, "ぃ"c, "ぅ"c, "ぇ"c, "ぉ"c, "っ"c, "ゃ"c, "ゅ"c, "ょ"c, "ゎ"c, "ァ"c, "ィ"c, "ゥ"c, "ェ"c, "ォ"c, "ッ"c, "ャ"c, "ュ"c, "ョ"c, "ヮ"c, "ー"c
                                                        txt = txt & vbCrLf & strChar
                                                        intLastKuLen = intCurOffset - 2
                                                    Case Else
                                                        txt = txt & strChar
                                                End Select
                                            Else
                                                txt = txt & strChar
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Else
                    ' Lines within the width are kept exactly as they are.
                    txt = strLine
                End If

                ' Each processed line is followed by CRLF, so the result always ends with a line
                ' break.
                If setNewLineCode = "" Then
                    setNewLineCode = txt & vbCrLf
                Else
                    setNewLineCode = setNewLineCode & txt & vbCrLf
                End If

                intCnt = intCnt + 1

            Next

        Catch ex As Exception
            ' Any exception shows its message and returns the input unchanged. A Nothing input
            ' fails at the Split and so returns Nothing.
            MessageBox.Show(ex.Message)
            setNewLineCode = strTextData
        End Try

    End Function

    ''' <summary>
    ''' Sets iStrUse(n) to True when the marker made of a backslash and the circled number n+1
    ''' appears in strMailBodyOrg or strMailSubjectORG. Every entry up to InsertMax is cleared
    ''' first, so no flag carries over from an earlier message.
    ''' </summary>
    Public Sub InsertTextCheck()

        Dim iCnt As Short
        For iCnt = 0 To InsertMax
            iStrUse(iCnt) = False
        Next

        ' InsertFlag enables markers in groups of five: above 0 checks ①–⑤, above 1 adds ⑥–⑩,
        ' above 2 adds ⑪–⑮, and above 3 adds ⑯–⑳. For example, InsertFlag 2 tests ① to ⑩ and
        ' leaves iStrUse(10) onward False. With InsertFlag 0 or less, every flag stays False.
        If InsertFlag > 0 Then

            ' The backslash is literal because VB strings have no escapes, so the marker is the
            ' two characters \ and ①. InStr is 1-based and returns 0 when the marker is not found,
            ' so a marker at the very start still counts.
            If InStr(strMailBodyOrg, "\" & "①") > 0 Or InStr(strMailSubjectORG, "\" & "①") > 0 Then
                iStrUse(0) = True
            End If

            If InStr(strMailBodyOrg, "\" & "②") > 0 Or InStr(strMailSubjectORG, "\" & "②") > 0 Then
                iStrUse(1) = True
            End If
            If InStr(strMailBodyOrg, "\" & "③") > 0 Or InStr(strMailSubjectORG, "\" & "③") > 0 Then
                iStrUse(2) = True
            End If
            If InStr(strMailBodyOrg, "\" & "④") > 0 Or InStr(strMailSubjectORG, "\" & "④") > 0 Then
                iStrUse(3) = True
            End If
            If InStr(strMailBodyOrg, "\" & "⑤") > 0 Or InStr(strMailSubjectORG, "\" & "⑤") > 0 Then
                iStrUse(4) = True
            End If

            If InsertFlag > 1 Then
                If InStr(strMailBodyOrg, "\" & "⑥") > 0 Or InStr(strMailSubjectORG, "\" & "⑥") > 0 Then
                    iStrUse(5) = True
                End If
                If InStr(strMailBodyOrg, "\" & "⑦") > 0 Or InStr(strMailSubjectORG, "\" & "⑦") > 0 Then
                    iStrUse(6) = True
                End If
                If InStr(strMailBodyOrg, "\" & "⑧") > 0 Or InStr(strMailSubjectORG, "\" & "⑧") > 0 Then
                    iStrUse(7) = True
                End If
                If InStr(strMailBodyOrg, "\" & "⑨") > 0 Or InStr(strMailSubjectORG, "\" & "⑨") > 0 Then
                    iStrUse(8) = True
                End If
                If InStr(strMailBodyOrg, "\" & "⑩") > 0 Or InStr(strMailSubjectORG, "\" & "⑩") > 0 Then
                    iStrUse(9) = True
                End If
                If InsertFlag > 2 Then
                    If InStr(strMailBodyOrg, "\" & "⑪") > 0 Or InStr(strMailSubjectORG, "\" & "⑪") > 0 Then
                        iStrUse(10) = True
                    End If
                    If InStr(strMailBodyOrg, "\" & "⑫") > 0 Or InStr(strMailSubjectORG, "\" & "⑫") > 0 Then
                        iStrUse(11) = True
                    End If
                    If InStr(strMailBodyOrg, "\" & "⑬") > 0 Or InStr(strMailSubjectORG, "\" & "⑬") > 0 Then
                        iStrUse(12) = True
                    End If
                    If InStr(strMailBodyOrg, "\" & "⑭") > 0 Or InStr(strMailSubjectORG, "\" & "⑭") > 0 Then
                        iStrUse(13) = True
                    End If
                    If InStr(strMailBodyOrg, "\" & "⑮") > 0 Or InStr(strMailSubjectORG, "\" & "⑮") > 0 Then
                        iStrUse(14) = True
                    End If

                    ' Setting the flag for ⑳ needs iStrUse to extend at least to index 19.
                    If InsertFlag > 3 Then
                        If InStr(strMailBodyOrg, "\" & "⑯") > 0 Or InStr(strMailSubjectORG, "\" & "⑯") > 0 Then
                            iStrUse(15) = True
                        End If
                        If InStr(strMailBodyOrg, "\" & "⑰") > 0 Or InStr(strMailSubjectORG, "\" & "⑰") > 0 Then
                            iStrUse(16) = True
                        End If
                        If InStr(strMailBodyOrg, "\" & "⑱") > 0 Or InStr(strMailSubjectORG, "\" & "⑱") > 0 Then
                            iStrUse(17) = True
                        End If
                        If InStr(strMailBodyOrg, "\" & "⑲") > 0 Or InStr(strMailSubjectORG, "\" & "⑲") > 0 Then
                            iStrUse(18) = True
                        End If
                        If InStr(strMailBodyOrg, "\" & "⑳") > 0 Or InStr(strMailSubjectORG, "\" & "⑳") > 0 Then
                            iStrUse(19) = True
                        End If

                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds strAttachMessage for the first intAttachFileFlag paths in strAttachFile, which must
    ''' already be filled and packed, as setSendAttachFile does. For a path that does not exist or
    ''' names an empty file, the strAttachMessage slot keeps its earlier text and blnAscFlg stays
    ''' False. The function returns an empty string; its real output is the shared arrays.
    ''' </summary>
    Public Function setSendAttachMessage() As String

        setSendAttachMessage = ""

        Dim iCnt As Short

        ' ReDim without Preserve gives a fresh all-False array with one entry per attachment. With
        ' intAttachFileFlag 0 the bound is −1, which gives an empty array, and the loop below does
        ' not run.
        ReDim blnAscFlg(intAttachFileFlag - 1)

        For iCnt = 0 To intAttachFileFlag - 1
            Dim attachFName As String
            attachFName = strAttachFile(iCnt)

            Dim atfile As System.IO.FileInfo

            atfile = New System.IO.FileInfo(attachFName)

            If atfile.Exists Then
                If atfile.Length > 0 Then

                    'ファイルをストリームに読み込む
                    Dim stBinFile As New System.IO.BinaryReader(atfile.OpenRead)
                    Dim fileData As Byte()
                    Dim stBinFile2 As New System.IO.BinaryReader(atfile.OpenRead)
                    ' The whole file is read into memory. The CType to Integer raises
                    ' OverflowException for a file over Integer.MaxValue bytes, and this function
                    ' does not catch it.
                    fileData = stBinFile2.ReadBytes(CType(atfile.Length, Integer))
                    Dim getFileData As String

                    ' InsertLineBreaks wraps the base64 text with CRLF every 76 characters, which
                    ' keeps body lines within MIME line-length limits.
                    getFileData = Convert.ToBase64String(fileData, Base64FormattingOptions.InsertLineBreaks)

                    Dim strFileName As String
                    strFileName = getFileName(strAttachFile(iCnt))

                    Dim intCount As Integer
                    Dim k As Short = 0
                    ' A name is treated as plain when every character code is 255 or less. The
                    ' first character above that switches the part to the encoded form.
                    For intCount = 0 To strFileName.Length - 1
                        If AscW(strFileName.Chars(intCount)) > 255 Then
                            k = 1
                            Exit For
                        End If
                    Next

                    If k = 0 Then
                        blnAscFlg(iCnt) = False
                        ' In the part header, continuation lines start with spaces so they fold
                        ' into the previous header line. The blank line produced by the doubled
                        ' CRLF separates the headers from the base64 body.
                        strAttachMessage(iCnt) = _
                         "Content-Type: " & GetMime(strFileName) _
                                & ";" & vbCrLf _
                                & "        name=" & ControlChars.Quote _
                                & strFileName _
                                & ControlChars.Quote _
                                & vbCrLf _
                                & "Content-Transfer-Encoding: base64" & vbCrLf _
                                & "Content-Disposition: attachment;" & vbCrLf _
                                & "        filename=" & ControlChars.Quote _
                                & strFileName _
                                & ControlChars.Quote _
                                & vbCrLf & vbCrLf _
                                & getFileData _
                                & vbCrLf
                    Else
                        blnAscFlg(iCnt) = True
                        ' A name with wider characters goes out as an RFC 2047 encoded word,
                        ' =?charset?B?text?=, in both name and filename. The charset comes from
                        ' CharCode and the text from GetBase64String. blnAscFlg records that this
                        ' part uses the encoded form.
                        strAttachMessage(iCnt) = _
                            "Content-Type: " & GetMime(strFileName) _
                            & ";" & vbCrLf _
                            & "        name=" & ControlChars.Quote _
                            & "=?" & CharCode & "?B?" _
                            & GetBase64String(strFileName) _
                            & "?=" _
                            & ControlChars.Quote _
                            & vbCrLf _
                            & "Content-Transfer-Encoding: base64" _
                            & vbCrLf _
                            & "Content-Disposition: attachment;" _
                            & vbCrLf _
                            & "        filename=" & ControlChars.Quote _
                            & "=?" & CharCode & "?B?" _
                            & GetBase64String(strFileName) _
                            & "?=" _
                            & ControlChars.Quote _
                            & vbCrLf & vbCrLf _
                            & getFileData _
                            & vbCrLf
                    End If

                    'ストリームを閉じる
                    stBinFile.Close()
                    stBinFile2.Close()
                    stBinFile = Nothing

                End If
            End If

        Next

    End Function

    ''' <summary>
    ''' Stores up to three paths and packs the non-empty ones into the first slots of strAttachFile.
    ''' It sets intAttachFileFlag to their count and builds each part's text the same way
    ''' setSendAttachMessage does. It returns 1 when a non-empty path does not exist or anything
    ''' throws, and 0 otherwise. With all three paths empty it returns 0 and builds nothing.
    ''' </summary>
    Public Function setSendAttachFile(ByVal strFilePath1 As String, ByVal strFilePath2 As String, ByVal strFilePath3 As String) As Short

        Dim i As Short
        Dim j As Short

        Try
            ' Slots 0–2 are reset so text from a previous message is not reused. Only these three
            ' slots are ever touched.
            strAttachFile(0) = ""
            strAttachFile(1) = ""
            strAttachFile(2) = ""

            strAttachMessage(0) = ""
            strAttachMessage(1) = ""
            strAttachMessage(2) = ""

            strAttachFile(0) = strFilePath1
            strAttachFile(1) = strFilePath2
            strAttachFile(2) = strFilePath3

            j = 0

            ' Any non-empty path that does not exist sets the result to 1.
            For i = 0 To 2
                If Not (strAttachFile(i) = "") Then
                    If Not System.IO.File.Exists(strAttachFile(i)) Then
                        strAttachFile(i) = ""
                        j = 1
                    End If
                End If
            Next i

            Dim intSetAtFl As Short
            intSetAtFl = 0

            ' Packing reads the arguments, not the slots, so a path found missing above is packed
            ' and counted again. The build loop below skips it because the file does not exist.
            ' Example: ("", "a.txt", "b.pdf") gives slot 0 = a.txt, slot 1 = b.pdf and
            ' intAttachFileFlag = 2.
            If strFilePath1 <> "" Then
                strAttachFile(intSetAtFl) = strFilePath1
                intSetAtFl = intSetAtFl + 1
            End If
            If strFilePath2 <> "" Then
                strAttachFile(intSetAtFl) = strFilePath2
                intSetAtFl = intSetAtFl + 1
            End If

            If strFilePath3 <> "" Then
                strAttachFile(intSetAtFl) = strFilePath3
                intSetAtFl = intSetAtFl + 1
            End If

            intAttachFileFlag = intSetAtFl

            ' With nothing to attach, the function returns the default 0 without touching
            ' blnAscFlg or rebuilding any part.
            If intSetAtFl = 0 Then Exit Function
            Dim iCnt As Short
            ReDim blnAscFlg(intAttachFileFlag - 1)

            ' Each file gets the same construction as in setSendAttachMessage: a base64 body with
            ' line breaks, and an encoded-word name when any character code exceeds 255.
            For iCnt = 0 To intAttachFileFlag - 1
                Dim attachFName As String
                attachFName = strAttachFile(iCnt)

                Dim atfile As System.IO.FileInfo

                atfile = New System.IO.FileInfo(attachFName)

                If atfile.Exists Then
                    If atfile.Length > 0 Then

                        'ファイルをストリームに読み込む
                        Dim stBinFile As New System.IO.BinaryReader(atfile.OpenRead)
                        Dim fileData As Byte()
                        Dim stBinFile2 As New System.IO.BinaryReader(atfile.OpenRead)
                        ' As above, a file over Integer.MaxValue bytes raises here, but this Try
                        ' turns the exception into a return value of 1.
                        fileData = stBinFile2.ReadBytes(CType(atfile.Length, Integer))
                        Dim getFileData As String

                        getFileData = Convert.ToBase64String(fileData, Base64FormattingOptions.InsertLineBreaks)

                        Dim strFileName As String
                        strFileName = getFileName(strAttachFile(iCnt))

                        Dim intCount As Integer
                        Dim k As Short = 0
                        For intCount = 0 To strFileName.Length - 1
                            If AscW(strFileName.Chars(intCount)) > 255 Then
                                k = 1
                                Exit For
                            End If
                        Next

                        If k = 0 Then
                            blnAscFlg(iCnt) = False
                            strAttachMessage(iCnt) = _
                             "Content-Type: " & GetMime(strFileName) _
                                    & ";" & vbCrLf _
                                    & "        name=" & ControlChars.Quote _
                                    & strFileName _
                                    & ControlChars.Quote _
                                    & vbCrLf _
                                    & "Content-Transfer-Encoding: base64" & vbCrLf _
                                    & "Content-Disposition: attachment;" & vbCrLf _
                                    & "        filename=" & ControlChars.Quote _
                                    & strFileName _
                                    & ControlChars.Quote _
                                    & vbCrLf & vbCrLf _
                                    & getFileData _
                                    & vbCrLf
                        Else
                            blnAscFlg(iCnt) = True
                            strAttachMessage(iCnt) = _
                                "Content-Type: " & GetMime(strFileName) _
                                & ";" & vbCrLf _
                                & "        name=" & ControlChars.Quote _
                                & "=?" & CharCode & "?B?" _
                                & GetBase64String(strFileName) _
                                & "?=" _
                                & ControlChars.Quote _
                                & vbCrLf _
                                & "Content-Transfer-Encoding: base64" _
                                & vbCrLf _
                                & "Content-Disposition: attachment;" _
                                & vbCrLf _
                                & "        filename=" & ControlChars.Quote _
                                & "=?" & CharCode & "?B?" _
                                & GetBase64String(strFileName) _
                                & "?=" _
                                & ControlChars.Quote _
                                & vbCrLf & vbCrLf _
                                & getFileData _
                                & vbCrLf
                        End If

                        'ストリームを閉じる
                        stBinFile.Close()
                        stBinFile2.Close()
                        stBinFile = Nothing
                    End If
                End If
            Next

            ' Returns 0 when every named file existed and 1 when at least one did not. Parts built
            ' for the files that do exist are kept either way.
            setSendAttachFile = j

            Exit Function

        Catch ex As Exception
            ' Any exception returns 1. Slots already written keep whatever was set before the
            ' failure.
            setSendAttachFile = 1
        End Try

    End Function

End Module
