' Prepares text for outgoing mail in four ways: it re-encodes a string into the mail's character
' set, builds the addressee block at the top of a message, masks characters of an address, and
' fills numbered placeholders in a template. ReplaceString walks the placeholders "\①" to "\⑳" and
' hands each one to FinedReplace, which does a left-to-right literal splice. The results depend on
' module-level state set elsewhere. CharCode picks the encoding, TitleFlg and MailType shape the
' addressee block, and InsertFlag, iStr and dbFileTypeFlag drive the placeholder fill.
Imports MailKit
Imports MailKit.Net.Imap
Imports MailKit.Search
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports MimeKit
Imports System.Data.Common
Imports System.Text

Partial Module Module1

    'ucode文字コード文字列を1バイト文字へ変換する。2016/2/18
    Public Function UCtoCharaCode(ByVal str As String) As String

        ' The encoding comes from the first Case that matches CharCode. The MAIL_CHARACTER_CODE
        ' test comes before the named charsets, so if it equals one of them, MAIL_CODE_PAGE is
        ' used. Any name not listed also falls back to MAIL_CODE_PAGE.
        Dim enc As System.Text.Encoding

        Select Case True
            Case CharCode = MAIL_CHARACTER_CODE
                enc = System.Text.Encoding.GetEncoding(MAIL_CODE_PAGE)

            Case CharCode = "utf-8"
                enc = System.Text.Encoding.GetEncoding(65001)

            Case CharCode = "utf-7"
                enc = System.Text.Encoding.GetEncoding(65000)

            Case CharCode = "euc-jp"
                enc = System.Text.Encoding.GetEncoding(51932)

            Case CharCode = "iso-8859-1"
                enc = System.Text.Encoding.GetEncoding(28591)

            Case CharCode = "windows-1252"
                enc = System.Text.Encoding.GetEncoding(1252)

            Case CharCode = "iso-8859-2"
                enc = System.Text.Encoding.GetEncoding(28592)

            Case CharCode = "windows-1250"
                enc = System.Text.Encoding.GetEncoding(1250)

            Case CharCode = "gb2312"
                enc = System.Text.Encoding.GetEncoding(936)

            Case CharCode = "big5"
                enc = System.Text.Encoding.GetEncoding(950)

            Case CharCode = "hz-gb-2312"
                enc = System.Text.Encoding.GetEncoding(52936)

            Case CharCode = "ks_c_5601-1987"
                enc = System.Text.Encoding.GetEncoding(949)

            Case CharCode = "euc-kr"
                enc = System.Text.Encoding.GetEncoding(51949)

            Case CharCode = "windows-874"
                enc = System.Text.Encoding.GetEncoding(874)

            Case CharCode = "windows-1258"
                enc = System.Text.Encoding.GetEncoding(1258)

            Case CharCode = "iso-8859-15"
                enc = System.Text.Encoding.GetEncoding(28605)

            Case CharCode = "us-ascii"
                enc = System.Text.Encoding.GetEncoding(20127)

            Case CharCode = "iso-8859-5"
                enc = System.Text.Encoding.GetEncoding(28595)

            Case CharCode = "koi8-u"
                enc = System.Text.Encoding.GetEncoding(21866)

            Case CharCode = "windows-1251"
                enc = System.Text.Encoding.GetEncoding(1251)

            Case CharCode = "iso-8859-7"
                enc = System.Text.Encoding.GetEncoding(28597)

            Case CharCode = "windows-1253"
                enc = System.Text.Encoding.GetEncoding(1253)

            Case CharCode = "iso-8859-9"
                enc = System.Text.Encoding.GetEncoding(28599)

            Case CharCode = "windows-1254"
                enc = System.Text.Encoding.GetEncoding(1254)

            Case CharCode = "windows-1255"
                enc = System.Text.Encoding.GetEncoding(1255)

            Case CharCode = "windows-1256"
                enc = System.Text.Encoding.GetEncoding(1256)

            Case CharCode = "iso-8859-4"
                enc = System.Text.Encoding.GetEncoding(28594)

            Case CharCode = "windows-1257"
                enc = System.Text.Encoding.GetEncoding(1257)

            Case CharCode = "iso-8859-13"
                enc = System.Text.Encoding.GetEncoding(28603)

            Case Else
                enc = System.Text.Encoding.GetEncoding(MAIL_CODE_PAGE)

        End Select

        ' Round-tripping through bytes keeps only what the chosen encoding can represent.
        ' Characters outside it come back as that encoding's replacement character, so the
        ' returned text is what survives encoding.
        Return enc.GetString(enc.GetBytes(str))
    End Function


    ''' <summary>
    ''' Builds the addressee block. With a personal name, each non-empty company, department and
    ''' title gets its own line, then the name with " 様" and a blank line. Without a name, the
    ''' honorific goes on the last non-empty line: " 殿" after a title, otherwise " 御中" after the
    ''' department or company. All four empty gives "". The arguments are only read, but none may be
    ''' Nothing, because each is tested through .Length.
    ''' </summary>
    Public Function makeText(ByRef sendName As String, ByRef sendCompany As String, ByRef sendDepartment As String, ByRef sendTitle As String) As String

        Dim retStr As String

        Dim stSama As String
        Dim stOntyu As String
        Dim stTono As String

        ' When TitleFlg is True, all three honorifics are dropped and the line layout stays the
        ' same.
        If TitleFlg = True Then         '後ろに付加する肩書き関連文字列消去
            stSama = ""
            stOntyu = ""
            stTono = ""
        Else
            stSama = " 様"
            stOntyu = " 御中"
            stTono = " 殿"
        End If


        Dim BRCODE As String = "<br />"
        Dim HPCODE As String = "<p>"
        ' MailType 0 takes the plain-text branch and any other value takes the HTML branch. The
        ' HTML branch builds the same text but puts "<br />" before each CRLF, so each part still
        ' breaks onto its own line when rendered.
        If MailType = 0 Then     'テキストメールの時
            If sendName.Length > 0 Then
                If sendCompany.Length > 0 Then
                    If sendDepartment.Length > 0 Then
                        If sendTitle.Length > 0 Then
                            retStr = sendCompany & vbCrLf & sendDepartment & vbCrLf & sendTitle & vbCrLf
                        Else
                            retStr = sendCompany & vbCrLf & sendDepartment & vbCrLf
                        End If
                    Else
                        If sendTitle.Length > 0 Then
                            retStr = sendCompany & vbCrLf & sendTitle & vbCrLf
                        Else
                            retStr = sendCompany & vbCrLf
                        End If
                    End If
                Else
                    If sendDepartment.Length > 0 Then
                        If sendTitle.Length > 0 Then
                            retStr = sendDepartment & vbCrLf & sendTitle & vbCrLf
                        Else
                            retStr = sendDepartment & vbCrLf
                        End If
                    Else
                        If sendTitle.Length > 0 Then
                            retStr = sendTitle & vbCrLf
                        Else
                            retStr = ""
                        End If
                    End If
                End If
                ' Example for a text mail: company "A", department "", title "T" and name "N" give
                ' "A" CRLF "T" CRLF "N 様" CRLF CRLF.
                retStr = retStr & sendName & stSama & vbCrLf & vbCrLf
            Else
                If sendCompany.Length > 0 Then
                    If sendDepartment.Length > 0 Then
                        If sendTitle.Length > 0 Then
                            retStr = sendCompany & vbCrLf & sendDepartment & vbCrLf & sendTitle & stTono & vbCrLf & vbCrLf
                        Else
                            ' Example for a text mail with no name and no title: company "A" and
                            ' department "D" give "A" CRLF "D 御中" CRLF CRLF, so the honorific
                            ' attaches to the department, not the company.
                            retStr = sendCompany & vbCrLf & sendDepartment & stOntyu & vbCrLf & vbCrLf
                        End If
                    Else
                        If sendTitle.Length > 0 Then
                            retStr = sendCompany & vbCrLf & sendTitle & stTono & vbCrLf & vbCrLf
                        Else
                            retStr = sendCompany & stOntyu & vbCrLf & vbCrLf
                        End If
                    End If
                Else
                    If sendDepartment.Length > 0 Then
                        If sendTitle.Length > 0 Then
                            retStr = sendDepartment & vbCrLf & sendTitle & stTono & vbCrLf & vbCrLf
                        Else
                            retStr = sendDepartment & stOntyu & vbCrLf & vbCrLf
                        End If
                    Else
                        If sendTitle.Length > 0 Then
                            retStr = sendTitle & stTono & vbCrLf & vbCrLf             '肩書き未設定 2015/6/11
                        Else
                            retStr = ""
                        End If
                    End If
                End If
            End If
        Else              'HTMLメールの時、改行に"<br />"を付加する。
            If sendName.Length > 0 Then
                If sendCompany.Length > 0 Then
                    If sendDepartment.Length > 0 Then
                        If sendTitle.Length > 0 Then
                            retStr = sendCompany & BRCODE & vbCrLf & sendDepartment & BRCODE & vbCrLf & sendTitle & BRCODE & vbCrLf
                        Else
                            retStr = sendCompany & BRCODE & vbCrLf & sendDepartment & BRCODE & vbCrLf
                        End If
                    Else
                        If sendTitle.Length > 0 Then
                            retStr = sendCompany & BRCODE & vbCrLf & sendTitle & BRCODE & vbCrLf
                        Else
                            retStr = sendCompany & BRCODE & vbCrLf
                        End If
                    End If
                Else
                    If sendDepartment.Length > 0 Then
                        If sendTitle.Length > 0 Then
                            retStr = sendDepartment & BRCODE & vbCrLf & sendTitle & BRCODE & vbCrLf
                        Else
                            retStr = sendDepartment & BRCODE & vbCrLf
                        End If
                    Else
                        If sendTitle.Length > 0 Then
                            retStr = sendTitle & BRCODE & vbCrLf
                        Else
                            retStr = ""
                        End If
                    End If
                End If
                ' In HTML the closing blank line becomes two "<br />" followed by a single CRLF.
                retStr = retStr & sendName & stSama & BRCODE & BRCODE & vbCrLf
            Else
                If sendCompany.Length > 0 Then
                    If sendDepartment.Length > 0 Then
                        If sendTitle.Length > 0 Then
                            retStr = sendCompany & BRCODE & vbCrLf & sendDepartment & BRCODE & vbCrLf & sendTitle & stTono & BRCODE & BRCODE & vbCrLf
                        Else
                            retStr = sendCompany & BRCODE & vbCrLf & sendDepartment & stOntyu & BRCODE & BRCODE & vbCrLf
                        End If
                    Else
                        If sendTitle.Length > 0 Then
                            retStr = sendCompany & BRCODE & vbCrLf & sendTitle & stTono & BRCODE & BRCODE & vbCrLf
                        Else
                            retStr = sendCompany & stOntyu & BRCODE & BRCODE & vbCrLf
                        End If
                    End If
                Else
                    If sendDepartment.Length > 0 Then
                        If sendTitle.Length > 0 Then
                            retStr = sendDepartment & BRCODE & vbCrLf & sendTitle & stTono & BRCODE & BRCODE & vbCrLf
                        Else
                            retStr = sendDepartment & stOntyu & BRCODE & BRCODE & vbCrLf
                        End If
                    Else
                        If sendTitle.Length > 0 Then
                            retStr = sendTitle & stTono & BRCODE & BRCODE & vbCrLf       '肩書き未設定 2015/6/11
                        Else
                            retStr = ""
                        End If
                    End If
                End If
            End If

        End If

        Return retStr

    End Function

    '指定位置の文字（"@"と"."以外）を"*"に置き換える 2016/08/24
    Public Function ReplaceAsterisk(ByVal TargetText As String) As String
        ' Masks characters at fixed 0-based positions. For example, "ab@cd" masks indexes 0, 2 and
        ' 4 and gives "*b@c*". Positions after 60 are never masked, and an empty string returns
        ' "". The Length read sits outside the Try, so a Nothing argument raises to the caller,
        ' while any failure inside the loop returns "".
        Dim StrText As String = Nothing
        Dim Upper As Integer = TargetText.Length - 1
        Dim CharLen As Integer = 0
        Try
            StrText = ""

            For CharLen = 0 To Upper
                Dim TargetChar As Char = TargetText(CharLen)
                Select Case CharLen
                    ' The masked positions are every even index up to 10, then the pairs 14-15,
                    ' 19-20 and so on up to 59-60, which masks two characters in every five from
                    ' index 14.
                    Case 0, 2, 4, 6, 8, 10, 14, 15, 19, 20, 24, 25, 29, 30, 34, 35, 39, 40, 44, 45, 49, 50, 54, 55, 59, 60
                        ' '@' and '.' are kept even at a masked position, so these separators stay
                        ' visible in the result.
                        If TargetChar <> "@" And TargetChar <> "." Then
                            TargetChar = "*"c
                        End If
                End Select
                StrText &= TargetChar
            Next

        Catch ex As Exception
            StrText = ""
        End Try
        Return StrText
    End Function

    Public Function ReplaceString(ByRef mText As String) As String
        Dim cnt As Object
        Dim intFind As String = ""
        Dim label9 As String
        Dim mReplace As String
        Dim i As Short

        label9 = mText
        ' InsertFlag sets the last placeholder index to fill: 0 fills ① only, 1 fills ① to ⑤, 2
        ' fills up to ⑩, 3 up to ⑮ and 4 up to ⑳. Any other value leaves i at 0, so only ① is
        ' filled.
        i = 0


        '２０件取り込む
        If InsertFlag = 0 Then
            i = 0
        ElseIf InsertFlag = 1 Then
            i = 4
        ElseIf InsertFlag = 2 Then
            i = 9
        ElseIf InsertFlag = 3 Then
            i = 14
        ElseIf InsertFlag = 4 Then
            i = 19
        End If

        ' Each pass replaces one placeholder across the whole current text. A value inserted for
        ' an earlier placeholder that itself contains a later one, such as "\⑤", is replaced again
        ' on the later pass. iStr must hold at least i+1 entries.
        For cnt = 0 To i
            Select Case cnt
                Case 0
                    intFind = "\①"
                Case 1
                    intFind = "\②"
                Case 2
                    intFind = "\③"
                Case 3
                    intFind = "\④"
                Case 4
                    intFind = "\⑤"
                Case 5
                    intFind = "\⑥"
                Case 6
                    intFind = "\⑦"
                Case 7
                    intFind = "\⑧"
                Case 8
                    intFind = "\⑨"
                Case 9
                    intFind = "\⑩"
                Case 10
                    intFind = "\⑪"
                Case 11
                    intFind = "\⑫"
                Case 12
                    intFind = "\⑬"
                Case 13
                    intFind = "\⑭"
                Case 14
                    intFind = "\⑮"
                Case 15
                    intFind = "\⑯"
                Case 16
                    intFind = "\⑰"
                Case 17
                    intFind = "\⑱"
                Case 18
                    intFind = "\⑲"
                Case 19
                    intFind = "\⑳"
            End Select

            ' Values are trimmed, and a blank or whitespace-only value erases its placeholder
            ' instead of leaving it in the text.
            If iStr(cnt).Trim.Length > 0 Then
                mReplace = iStr(cnt).Trim

                ' For dbFileTypeFlag 10 or 11, bare LF line breaks in the value are turned into
                ' CRLF before insertion.
                If dbFileTypeFlag = 10 Or dbFileTypeFlag = 11 Then           'エンター復活 2010/02/03
                    mReplace = mReplace.Replace(vbLf, vbCrLf)
                End If

                ' Passing strEnd 0 makes FinedReplace search the whole text.
                label9 = FinedReplace(label9, intFind, mReplace, 0)
            Else
                label9 = FinedReplace(label9, intFind, "", 0)    '登録が空のときは空文字に置き換える
            End If
        Next

        Return label9

    End Function
    ''' <summary>
    ''' Replaces occurrences of fndString with insertString, using 1-based InStr positions. When
    ''' strEnd is above 0, only matches that start at or before that position are replaced. When it
    ''' is 0 or less, the limit is the whole string length.
    ''' </summary>
    Public Function FinedReplace(ByVal srchString As String, ByVal fndString As String, ByVal insertString As String, ByVal strEnd As Short) As String

        Dim PointA As Integer          '置換文字列がある場所
        Dim srchEnd As Integer         '置換検索範囲

        If strEnd > 0 Then
            srchEnd = strEnd
        Else
            srchEnd = srchString.Length
        End If

        Dim LWidestr As String = srchString
        PointA = 0

        PointA = InStr(PointA + 1, LWidestr, fndString)

        ' The search resumes just after the inserted text after every replacement, so text
        ' just inserted is not scanned again. A match that starts after srchEnd stops the loop
        ' and is left in place.
        Do While (Not (PointA = 0) And Not PointA > srchEnd)
            ' The splice keeps the PointA-1 characters before the match, adds insertString, then
            ' appends everything after the matched text.
            LWidestr = Microsoft.VisualBasic.Left(LWidestr, PointA - 1) _
                       & insertString _
                       & Microsoft.VisualBasic.Right(LWidestr, LWidestr.Length - fndString.Length - (PointA - 1))
            ' srchEnd shifts by the length difference so it stays on the same character of the
            ' original text. For example, "a\①b\①" with "\①" replaced by "XYZ" first becomes
            ' "aXYZb\①", and srchEnd moves from 6 to 7. The next search then starts at 6, finds
            ' the second match and yields "aXYZbXYZ".
            srchEnd = srchEnd - fndString.Length + insertString.Length
            PointA = PointA + insertString.Length - 1
            PointA = InStr(PointA + 1, LWidestr, fndString)
        Loop

        FinedReplace = LWidestr
    End Function

End Module
