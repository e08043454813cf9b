' Turns text containing emoji characters into mail-ready text or bytes in two passes that share
' module-level state. CheckEmoji runs first: it replaces each emoji it finds with a
' "{@}EMOJI_n{@}" marker, stores that emoji's code columns in slot n of the parallel arrays (d1,
' d2, a1, a2, s1 to s3, w1, w2, e1, e2, pc) and advances ecnt. SetEmoji then splits the text on
' "{@}" and resolves each marker through those slots. It builds either plain text with "[pc]"
' placeholders or, chosen by the domain suffix of strToAddress, a byte stream of emoji codes and
' encoded text, which it returns as Base64. SetEmoji_Text is the text-only form, and EmojiChr
' gives the character that CheckEmoji searches for.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Security.Cryptography
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports MimeKit
Imports System.Security.Cryptography.X509Certificates
Imports MailKit
Imports System.DirectoryServices
Imports System.Runtime.Remoting.Channels

Partial Module Module1

    '======================================================================
    '   「絵文字」をメール送信用に置き換え生成
    '======================================================================
    Public Function SetEmoji(ByVal strReplaceEmoji As String, ByVal inpClass As Byte) As String

        ' inpClass picks the output. A value of 3 returns placeholder text at once. In the domain
        ' branches, 1 also stores the bytes in byteMailBody and wraps the Base64, and any other
        ' value gives one unbroken Base64 line. In the final branch, 0 gives GetBase64String
        ' output and other values give the plain text.
        Dim ret As String = ""
        ' target holds the text being built or the final Base64 and is returned after the Catch
        ' too; the byte branches assign it only at their end, so a failure there returns an empty
        ' string.
        Dim target As String = ""
        Try

            '絵文字文字列の分離

            Dim sp As String() = Split(strReplaceEmoji, "{@}", , CompareMethod.Text)

            '== Class = 3は、ユニコードなのでなにもしない

            If inpClass = 3 Then

                ' For "A{@}EMOJI_0{@}{@}EMOJI_1{@}B" Split gives "A", "EMOJI_0", "", "EMOJI_1",
                ' "B"; the empty piece left between two adjacent markers is skipped below.
                For Each v As String In sp

                    If v = "" Then
                        Continue For
                    End If

                    If v.StartsWith("EMOJI_") Then

                        Dim ec As Integer
                        ' The whole slot range is scanned with an exact string match, so "EMOJI_1"
                        ' matches only slot 1, not 10 or 11. A marker whose number is past
                        ' UBound(d1), or not a number, matches nothing and adds nothing to the
                        ' output, as does plain text that happens to begin with "EMOJI_".
                        For ec = 0 To UBound(d1)            '絵文字コード(=0～1999)
                            If v = "EMOJI_" & ec Then
                                If target = "" Then
                                    target = "[" & pc(ec) & "]"
                                Else
                                    target = target & "[" & pc(ec) & "]"
                                End If
                            End If
                        Next

                        '通常の文字列
                    Else

                        If target = "" Then
                            target = v
                        Else
                            target = target & v
                        End If

                    End If

                Next

                ' Returning here skips the recipient checks, so class 3 output is never
                ' Base64-encoded.
                ret = target
                Return ret

            End If


            '== Docomo
            If strToAddress.EndsWith("@docomo.ne.jp") = True Then

                Dim bd() As Byte
                Dim eCode(2) As Byte
                Dim work() As Byte = Nothing

                ' p is the new upper bound passed to ReDim Preserve, so the array length becomes p
                ' + 1. callCnt records whether work already holds bytes.
                Dim p As Integer = 0
                Dim callCnt As Byte = 0

                For Each v As String In sp

                    If v = "" Then
                        Continue For
                    End If


                    If v.StartsWith("EMOJI_") Then

                        Dim ec As Integer
                        For ec = 0 To UBound(d1)        '絵文字コード(=0～1999)
                            If v = "EMOJI_" & ec Then
                                ' Each slot stores its code as two hex strings, which become the
                                ' lead and trail bytes. An empty string or a value above FF fails
                                ' the conversion and goes to the Catch, which returns an empty
                                ' string here.
                                eCode(0) = CType("&H" & d1(ec), Byte)
                                eCode(1) = CType("&H" & d2(ec), Byte)

                                If callCnt = 0 Then
                                    p = 1
                                    ReDim Preserve work(p)
                                    Buffer.BlockCopy(eCode, 0, work, 0, 2)
                                    callCnt = 1
                                Else
                                    ' Worked example: work holds 5 bytes, so p = 6 gives 7
                                    ' elements, and the two emoji bytes land at offsets 7 - 2 = 5
                                    ' and 6.
                                    p = work.Length + 1
                                    ReDim Preserve work(p)
                                    Buffer.BlockCopy(eCode, 0, work, (work.Length - 2), 2)
                                End If

                            End If
                        Next

                        '通常の文字列
                    Else

                        ' Text is encoded with MAIL_CODE_PAGE so that it and the emoji bytes form
                        ' one stream in a single character set.
                        bd = System.Text.Encoding.GetEncoding(MAIL_CODE_PAGE).GetBytes(v)

                        If callCnt = 0 Then
                            p = bd.Length - 1
                            ReDim Preserve work(p)
                            Buffer.BlockCopy(bd, 0, work, 0, bd.Length)
                            callCnt = 1
                        Else
                            ' Worked example: 4 bytes in work plus a 3-byte segment gives p = 6, a
                            ' length of 7, and a copy starting at 7 - 3 = 4, right after the old
                            ' data.
                            p = work.Length + bd.Length - 1
                            ReDim Preserve work(p)
                            Buffer.BlockCopy(bd, 0, work, (work.Length - bd.Length), bd.Length)
                        End If

                        callCnt = 1
                    End If

                Next

                ' If every segment was empty or an unmatched marker, work is still Nothing.
                ' Convert.ToBase64String then throws ArgumentNullException, and the Catch shows
                ' the message box and returns an empty string.
                If inpClass = 1 Then

                    '添付ファイルのメール本体の場合、64バイト毎に「改行」を入れてエンコード

                    byteMailBody = work
                    ' byteMailBody, assigned just above, refers to the same array as work, not a
                    ' copy. InsertLineBreaks wraps the Base64 into fixed-length lines.
                    target = Convert.ToBase64String(work, Base64FormattingOptions.InsertLineBreaks)

                Else
                    ' Any inpClass other than 1 (and other than 3, which returned earlier) gets
                    ' the Base64 as a single line.
                    target = Convert.ToBase64String(work, Base64FormattingOptions.None)
                End If


                '== Eznet
            ElseIf strToAddress.EndsWith("@ezweb.ne.jp") = True Then

                ' This branch appends bytes the same way as the branch above, but it takes emoji
                ' bytes from a1/a2 and can fall back to text.
                Dim bd() As Byte
                Dim eCode(2) As Byte
                Dim wk() As Byte = Nothing

                Dim p As Integer = 0
                Dim callCnt As Byte = 0

                For Each v As String In sp

                    If v = "" Then
                        Continue For
                    End If

                    If v.StartsWith("EMOJI_") Then

                        Dim ec As Integer
                        For ec = 0 To UBound(d1)        '絵文字コード(=0～1999)
                            If v = "EMOJI_" & ec Then

                                '変換不可の場合

                                If a1(ec) = Nothing Then

                                    ' In VB, comparing a String to Nothing with "=" treats an
                                    ' empty string as equal. A slot whose a1 column was NULL or
                                    ' empty in M_Emoji (ToString gives "") therefore becomes
                                    ' "[pc]" text in MAIL_CODE_PAGE instead of binary bytes.
                                    bd = System.Text.Encoding.GetEncoding(MAIL_CODE_PAGE).GetBytes("[" & pc(ec) & "]")

                                    If callCnt = 0 Then
                                        p = bd.Length - 1
                                        ReDim Preserve wk(p)
                                        Buffer.BlockCopy(bd, 0, wk, 0, bd.Length)
                                        callCnt = 1
                                    Else
                                        p = wk.Length + bd.Length - 1
                                        ReDim Preserve wk(p)
                                        Buffer.BlockCopy(bd, 0, wk, (wk.Length - bd.Length), bd.Length)
                                    End If

                                Else

                                    ' Only a1 is checked for emptiness; a2 goes straight into the
                                    ' conversion.
                                    eCode(0) = CType("&H" & a1(ec), Byte)
                                    eCode(1) = CType("&H" & a2(ec), Byte)

                                    If callCnt = 0 Then
                                        p = 1
                                        ReDim Preserve wk(p)
                                        Buffer.BlockCopy(eCode, 0, wk, 0, 2)
                                        callCnt = 1
                                    Else
                                        p = wk.Length + 1
                                        ReDim Preserve wk(p)
                                        Buffer.BlockCopy(eCode, 0, wk, (wk.Length - 2), 2)
                                    End If

                                End If

                            End If
                        Next

                        '通常の文字列
                    Else

                        bd = System.Text.Encoding.GetEncoding(MAIL_CODE_PAGE).GetBytes(v)

                        If callCnt = 0 Then
                            p = bd.Length - 1
                            ReDim Preserve wk(p)
                            Buffer.BlockCopy(bd, 0, wk, 0, bd.Length)
                            callCnt = 1
                        Else
                            p = wk.Length + bd.Length - 1
                            ReDim Preserve wk(p)
                            Buffer.BlockCopy(bd, 0, wk, (wk.Length - bd.Length), bd.Length)
                        End If

                        callCnt = 1
                    End If

                Next

                ' Output rule as in the first branch: class 1 stores the bytes and wraps the
                ' Base64, other classes get a single line.
                If inpClass = 1 Then
                    byteMailBody = wk
                    target = Convert.ToBase64String(wk, Base64FormattingOptions.InsertLineBreaks)

                Else
                    target = Convert.ToBase64String(wk, Base64FormattingOptions.None)
                End If


                '== SOFTBANK
            ElseIf strToAddress.EndsWith("@softbank.ne.jp") = True Or strToAddress.EndsWith("@i.softbank.jp") = True Or strToAddress.EndsWith("@disney.ne.jp") = True Then

                ' This branch writes text as UTF-8 rather than MAIL_CODE_PAGE and writes each
                ' emoji as three bytes taken from s1, s2 and s3.
                Dim bd() As Byte
                Dim eCode(2) As Byte
                Dim w() As Byte = Nothing

                Dim p As Integer = 0
                Dim callCnt As Byte = 0

                For Each v As String In sp

                    '改行を「return」に
                    v = Replace(v, ControlChars.CrLf, vbLf)

                    ' CRLF has already been folded to LF before the empty test, so a segment
                    ' holding only a line break survives as a single LF byte.
                    If v = "" Then
                        Continue For
                    End If

                    If v.StartsWith("EMOJI_") Then

                        Dim ec As Integer
                        For ec = 0 To UBound(d1)        '絵文字コード(=0～1999)
                            If v = "EMOJI_" & ec Then

                                '変換不可の場合
                                If s1(ec) = Nothing Then

                                    ' The fallback placeholder is UTF-8 here, matching the text
                                    ' segments of this branch.
                                    bd = System.Text.Encoding.UTF8.GetBytes("[" & pc(ec) & "]")

                                    If callCnt = 0 Then
                                        p = bd.Length - 1
                                        ReDim Preserve w(p)
                                        Buffer.BlockCopy(bd, 0, w, 0, bd.Length)
                                        callCnt = 1
                                    Else
                                        p = w.Length + bd.Length - 1
                                        ReDim Preserve w(p)
                                        Buffer.BlockCopy(bd, 0, w, (w.Length - bd.Length), bd.Length)
                                    End If

                                Else

                                    eCode(0) = CType("&H" & s1(ec), Byte)
                                    eCode(1) = CType("&H" & s2(ec), Byte)
                                    ' eCode was declared with upper bound 2, so it holds exactly
                                    ' these three bytes; the two-byte branches copy only its first
                                    ' two.
                                    eCode(2) = CType("&H" & s3(ec), Byte)

                                    If callCnt = 0 Then
                                        p = 2
                                        ReDim Preserve w(p)
                                        Buffer.BlockCopy(eCode, 0, w, 0, 3)
                                        callCnt = 1
                                    Else
                                        ' Worked example: w holds 4 bytes, so p = 6 gives 7
                                        ' elements, and the three bytes go to offsets 4 to 6.
                                        p = w.Length + 2
                                        ReDim Preserve w(p)
                                        Buffer.BlockCopy(eCode, 0, w, (w.Length - 3), 3)
                                    End If

                                End If

                            End If

                        Next

                        ' Both paths above already set callCnt. When the marker matched no slot, w
                        ' stays Nothing and the flag stays 0, so the next segment still takes the
                        ' first-append path.
                        If w IsNot Nothing Then callCnt = 1

                        '通常の文字列
                    Else

                        ' UTF-8 keeps ordinary text consistent with the three-byte emoji codes of
                        ' this branch.
                        bd = System.Text.Encoding.UTF8.GetBytes(v)

                        If callCnt = 0 Then
                            p = bd.Length - 1
                            ReDim Preserve w(p)
                            Buffer.BlockCopy(bd, 0, w, 0, bd.Length)
                            callCnt = 1
                        Else
                            p = w.Length + bd.Length - 1
                            ReDim Preserve w(p)
                            Buffer.BlockCopy(bd, 0, w, (w.Length - bd.Length), bd.Length)
                        End If

                        callCnt = 1
                    End If

                Next

                If inpClass = 1 Then

                    byteMailBody = w
                    target = Convert.ToBase64String(w, Base64FormattingOptions.InsertLineBreaks)

                Else
                    target = Convert.ToBase64String(w, Base64FormattingOptions.None)
                End If


                'WILLCOM
            ElseIf strToAddress.EndsWith("@willcom.com") = True Or strToAddress.EndsWith("@pdx.ne.jp") = True Or strToAddress.EndsWith(".pdx.ne.jp") = True Then

                ' The third suffix test has no "@", so any subdomain of that domain also takes
                ' this branch. Emoji bytes come from w1/w2, with no text fallback.
                Dim bd() As Byte
                Dim eCode(2) As Byte
                Dim w() As Byte = Nothing
                Dim p As Integer = 0
                Dim callCnt As Byte = 0

                For Each v As String In sp

                    If v = "" Then
                        Continue For
                    End If

                    If v.StartsWith("EMOJI_") Then

                        Dim ec As Integer
                        For ec = 0 To UBound(d1)        '絵文字コード(=0～1999)
                            If v = "EMOJI_" & ec Then

                                ' Unlike the a1 and s1 branches, there is no emptiness check here,
                                ' so an empty w1 or w2 value goes to the Catch.
                                eCode(0) = CType("&H" & w1(ec), Byte)
                                eCode(1) = CType("&H" & w2(ec), Byte)

                                If callCnt = 0 Then
                                    p = 1
                                    ReDim Preserve w(p)
                                    Buffer.BlockCopy(eCode, 0, w, 0, 2)
                                    callCnt = 1
                                Else
                                    p = w.Length + 1
                                    ReDim Preserve w(p)
                                    Buffer.BlockCopy(eCode, 0, w, (w.Length - 2), 2)
                                End If

                            End If
                        Next

                        '通常の文字列
                    Else

                        bd = System.Text.Encoding.GetEncoding(MAIL_CODE_PAGE).GetBytes(v)

                        If callCnt = 0 Then
                            p = bd.Length - 1
                            ReDim Preserve w(p)
                            Buffer.BlockCopy(bd, 0, w, 0, bd.Length)
                            callCnt = 1
                        Else
                            p = w.Length + bd.Length - 1
                            ReDim Preserve w(p)
                            Buffer.BlockCopy(bd, 0, w, (w.Length - bd.Length), bd.Length)
                        End If

                        callCnt = 1
                    End If

                Next

                If inpClass = 1 Then

                    byteMailBody = w
                    target = Convert.ToBase64String(w, Base64FormattingOptions.InsertLineBreaks)

                Else
                    target = Convert.ToBase64String(w, Base64FormattingOptions.None)
                End If

            ElseIf strToAddress.EndsWith("@emnet.ne.jp") Then

                ' This branch takes emoji bytes from e1/e2 and encodes text with code page 0
                ' instead of MAIL_CODE_PAGE.
                Dim bd() As Byte
                Dim eCode(2) As Byte
                Dim w() As Byte = Nothing
                Dim p As Integer = 0
                Dim callCnt As Byte = 0

                For Each v As String In sp

                    If v = "" Then
                        Continue For
                    End If

                    If v.StartsWith("EMOJI_") Then

                        Dim ec As Integer
                        For ec = 0 To UBound(d1)        '絵文字コード(=0～1999)
                            If v = "EMOJI_" & ec Then

                                eCode(0) = CType("&H" & e1(ec), Byte)
                                eCode(1) = CType("&H" & e2(ec), Byte)

                                If callCnt = 0 Then
                                    p = 1
                                    ReDim Preserve w(p)
                                    Buffer.BlockCopy(eCode, 0, w, 0, 2)
                                    callCnt = 1
                                Else
                                    p = w.Length + 1
                                    ReDim Preserve w(p)
                                    Buffer.BlockCopy(eCode, 0, w, (w.Length - 2), 2)
                                End If

                            End If
                        Next

                        '通常の文字列
                    Else

                        ' Code page 0 makes the runtime use its default encoding, so the text
                        ' bytes here depend on the machine's settings.
                        bd = System.Text.Encoding.GetEncoding(0).GetBytes(v)

                        If callCnt = 0 Then
                            p = bd.Length - 1
                            ReDim Preserve w(p)
                            Buffer.BlockCopy(bd, 0, w, 0, bd.Length)
                            callCnt = 1
                        Else
                            p = w.Length + bd.Length - 1
                            ReDim Preserve w(p)
                            Buffer.BlockCopy(bd, 0, w, (w.Length - bd.Length), bd.Length)
                        End If

                        callCnt = 1
                    End If

                Next

                If inpClass = 1 Then
                    byteMailBody = w
                    target = Convert.ToBase64String(w, Base64FormattingOptions.InsertLineBreaks)
                Else
                    target = Convert.ToBase64String(w, Base64FormattingOptions.None)
                End If

            Else

                ' Other recipients get no binary codes: each emoji becomes its "[pc]" placeholder
                ' inside the text.
                For Each v As String In sp

                    If v = "" Then
                        Continue For
                    End If

                    If v.StartsWith("EMOJI_") Then

                        Dim ec As Integer
                        For ec = 0 To UBound(d1)            '絵文字コード(=0～1999)
                            If v = "EMOJI_" & ec Then

                                If target = "" Then
                                    target = "[" & pc(ec) & "]"
                                Else
                                    target = target & "[" & pc(ec) & "]"
                                End If

                            End If
                        Next

                        '通常の文字列
                    Else

                        If target = "" Then
                            target = v
                        Else
                            target = target & v
                        End If

                    End If

                Next

                ' Only class 0 is encoded, through GetBase64String; classes 1 and 2 return the
                ' plain text, and byteMailBody is not set in this branch.
                If inpClass = 0 Then
                    target = GetBase64String(target)
                End If

            End If

        Catch ex As Exception

            ' The error is shown to the user and not rethrown, so the caller always receives a
            ' string, possibly partial or empty.
            MessageBox.Show("絵文字の処理でエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        ret = target
        Return ret


    End Function


    ''' <summary>
    ''' Produces the same placeholder text as the class 3 path of SetEmoji, but without reading
    ''' inpClass or strToAddress.
    ''' </summary>
    Public Function SetEmoji_Text(ByVal strReplaceEmoji As String) As String

        Dim ret As String = ""
        Dim target As String = ""

        Try

            '絵文字文字列の分離
            Dim sp As String() = Split(strReplaceEmoji, "{@}", , CompareMethod.Text)

            For Each v As String In sp

                If v = "" Then
                    Continue For
                End If

                If v.StartsWith("EMOJI_") Then

                    Dim ec As Integer
                    For ec = 0 To UBound(d1)        '絵文字コード(=0～1999)

                        If v = "EMOJI_" & ec Then
                            If target = "" Then
                                target = "[" & pc(ec) & "]"
                            Else
                                target = target & "[" & pc(ec) & "]"
                            End If
                        End If

                    Next

                    '通常の文字列
                Else

                    If target = "" Then
                        target = v
                    Else
                        target = target & v
                    End If

                End If

            Next

            ret = target

        Catch ex As Exception

            ' On an error, the text built up to the failing segment is returned instead of an
            ' exception.
            ret = target

        End Try

        Return ret
    End Function

    ''' <summary>
    ''' The character of a DoCoMo emoji Shift_JIS code (user-defined area F040-F9FC), as Windows'
    ''' code page 932 gives it: the private-use area from U+E000, 188 codes per lead byte. Chr()
    ''' gives it only under a Japanese code page, and Mono's shift_jis does not decode that area.
    ''' DialogEmoji inserts and CheckEmoji looks for this character.
    ''' </summary>
    Public Function EmojiChr(ByVal code As Integer) As Char
        ' The trail byte is the low 8 bits and the lead byte is code >> 8. Trail bytes 40 to 7E
        ' give 63 positions and 80 to FC give 125, which is why the offset steps from 40 to 41 and
        ' 188 codes fit each lead byte.
        Dim trail As Integer = code And &HFF
        ' Worked examples: F040 gives E000 + 0 + 40 - 40 = U+E000; F080 gives E000 + 80 - 41 =
        ' U+E03F; F140 gives E000 + 188 = U+E0BC.
        Return ChrW(&HE000 + ((code >> 8) - &HF0) * 188 + trail - If(trail < &H80, &H40, &H41))
    End Function

    Public Function CheckEmoji(ByVal strTarget As String) As String

        ' Reads every M_Emoji row. For each row whose character occurs in strTarget, it claims the
        ' next free slot, copies the row's columns into it and replaces every occurrence of the
        ' character with that slot's marker.
        Dim cn As New OleDb.OleDbConnection


        Try

            cn.ConnectionString = setSysConnectionString()
            cn.Open()

            Dim cs As New OleDb.OleDbCommand
            cs.Connection = cn
            ' ORDER BY ID fixes the scan order, so when several emoji occur their slot numbers
            ' follow the table's ID order, not their position in the text.
            cs.CommandText = "SELECT d1,d2,a1,a2,s1,s2,s3,w1,w2,e1,e2,pc FROM M_Emoji ORDER BY ID"

            Dim dr As OleDb.OleDbDataReader
            dr = cs.ExecuteReader()

            Dim wCnt As Integer

            ' Starting from ecnt instead of 0 lets repeated calls keep filling the same arrays
            ' without overwriting slots that earlier markers still point to.
            wCnt = ecnt

            While dr.Read()

                ' The two hex columns are joined into a four-digit code, for example "F0" and "40"
                ' give "F040". The same string feeds both the search character and strECode.
                Dim d As String = dr("d1").ToString() & dr("d2").ToString()

                '該当の文字(絵文字)検索
                Dim ch As Char = EmojiChr(CInt("&H" & d))
                ' IndexOf with a Char is an ordinal search, so only that exact private-use
                ' character matches.
                Dim t As Integer = strTarget.IndexOf(ch)

                '該当の文字あり
                If t >= 0 Then

                    '各変数へのセット
                    strECode(wCnt) = d
                    ' If wCnt passes the arrays' upper bound, these assignments throw and the
                    ' Catch below returns the text as far as it got.
                    d1(wCnt) = dr("d1").ToString()
                    d2(wCnt) = dr("d2").ToString()
                    a1(wCnt) = dr("a1").ToString()
                    a2(wCnt) = dr("a2").ToString()
                    s1(wCnt) = dr("s1").ToString()
                    s2(wCnt) = dr("s2").ToString()
                    s3(wCnt) = dr("s3").ToString()
                    pc(wCnt) = dr("pc").ToString()
                    w1(wCnt) = dr("w1").ToString()
                    w2(wCnt) = dr("w2").ToString()
                    e1(wCnt) = dr("e1").ToString()
                    e2(wCnt) = dr("e2").ToString()

                    ' All occurrences are replaced at once, so an emoji used many times needs one
                    ' slot. The marker text holds no private-use characters, so rows read later
                    ' cannot match inside it.
                    strTarget = strTarget.Replace(CStr(ch), "{@}EMOJI_" & wCnt & "{@}")

                    ' ecnt is updated after each match instead of once at the end, so it still
                    ' counts every claimed slot if a later row fails.
                    wCnt = wCnt + 1
                    ecnt = wCnt

                End If

            End While

            dr.Close()

            ' Rows whose character does not occur claim no slot, so slot numbers stay contiguous.
            Return strTarget

        Catch ex As Exception

            ' On any error, strTarget comes back with the markers already inserted, and ecnt
            ' already counts the slots those markers use.
            Return strTarget

        Finally
            ' Closing in Finally releases the connection on both the normal and the error return.
            cn.Close()
        End Try

    End Function

End Module
