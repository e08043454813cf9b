Option Strict Off


Imports ADOX
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports MailKit

Imports System.Text

Imports MimeKit
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports System.DirectoryServices

Partial Module Module1

    ''' <summary>
    ''' Builds the message for one recipient into module-level state instead of returning it. On the
    ''' raw path strMailMessage becomes a complete message that ends with the lone-dot line. With
    ''' SslConnMode or blnOAuthConnect set, strMailMessage holds only the body and
    ''' strTextMailMessage holds the plain alternative. Depending on the path, it also overwrites
    ''' strMailBody, strMailSubject, strMailBodyPart(1), strToName, CharCode, CharCodeUC,
    ''' strRegularMailBody and RegularFlag. No parameter is assigned here.
    ''' </summary>
    Public Sub setSendMessage(ByRef tmpID As Integer, ByRef sendName As String, ByRef sendCompany As String, ByRef sendDepartment As String, ByRef sendTitle As String)
        ' Everything from the version header to the last body line runs inside this Try.
        ' strMailMessage is built by appending in place, so when a helper such as ReplaceString,
        ' SetEmoji or UCtoCharaCode throws partway, the module-level field still holds whatever
        ' headers and parts were appended up to that point. The Catch below does not clear it.
        Try
            ' These are declared as Object, so with Option Strict Off the & concatenations that
            ' use them are resolved late-bound. Boundary1 and Boundary2 each receive a freshly
            ' generated String in the branches that write multipart bodies. Boundary3 receives the
            ' result of VerifiedSubject.
            Dim Boundary1, Boundary2, Boundary3 As Object
            ' Mdummy carries the optional member-number line and Mbody2 the optional block from
            ' makeText. Wherever both are used they are joined in the same order, Mdummy first, so
            ' the member number always appears above the user block in the finished body.
            Dim Mdummy, Mbody2 As String
            ' cnt has two uses: it holds checkMobileAddress's result and serves as the attachment
            ' loop counter.
            Dim cnt As Short
            ' DataChar is the working copy of the text template on the raw path. It is merged from
            ' strMailBodyOrg and gets the lone-dot doubling, and only then is it copied or
            ' converted into strMailBody.
            Dim DataChar As String
            ' tmpMessage is read only in the HTML branches, where it becomes the plain-text
            ' alternative part, and on the HTML side of the secure path, where it feeds
            ' strTextMailMessage.
            Dim tmpMessage As String
            ' The hash input is the timestamp to the second, the recipient address and tmpID.
            ' Sending to the same address with the same tmpID within one second therefore feeds
            ' ChangeToMD5 identical input. strDomain is appended directly after the hash, so any
            ' separator the ID needs has to be part of strDomain already.
            Dim sMessageID As String
            ' This holds a whole header line without its line break. Every raw-path branch appends
            ' it followed by two CRLFs, which places it last in the header block. The secure path
            ' never writes it.
            Dim strX_mailer As String = Nothing

            ' With SpModeFlag 0, X-Mailer carries a three-part version. Any other value adds a
            ' fourth part computed from RegCodeNumber.
            If SpModeFlag = 0 Then
                ' The version parts follow the literal "Version" directly, with no space between
                ' them. Major 2, Minor 5 and Build 0 give a header ending in "Version2.5.0".
                strX_mailer = "X-Mailer: Pelvolor BitMailPRO Version" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
            Else
                ' In VB "/" divides as Double, so the fourth version part can carry a fraction.
                ' RegCodeNumber 1234 gives 123.4 + 337 = 460.4. ToString writes it with the
                ' current culture's decimal separator.
                strX_mailer = "X-Mailer: Pelvolor BitMailPRO Version" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & (RegCodeNumber / 10 + 337).ToString
            End If
            ' メッセージID
            sMessageID = ChangeToMD5(System.DateTime.Now.ToString("yyyyMMddHHmmss") & strToAddress & tmpID.ToString()) & strDomain

            ' CharCode is shared state. The carrier branches below assign it, and this method
            ' never sets it back. CharCodeUC is therefore derived from whatever CharCode holds on
            ' entry, which can be a value chosen for an earlier recipient.
            CharCodeUC = UCase(CharCode)

            '[&]コードを変換しない
            strMailMessage = ""

            ' 要注意。件名の改行を削除しないとエラー
            Boundary3 = VerifiedSubject(strMailSubject)

            ' 会員番号をつける場合
            If sendMemberFlag = -1 Then
                ' sendMemberFlag counts as on only at exactly -1, the numeric value of True in VB.
                ' MailType 0 is plain text; any other value is HTML.
                If MailType = 0 Then
                    ' PadLeft only widens: tmpID 42 with MemberFormat 6 gives "000042", and an ID
                    ' longer than MemberFormat is written in full. Text mail ends this line with
                    ' two CRLFs.
                    Mdummy = memberText.Trim & " " & tmpID.ToString.PadLeft(MemberFormat, "0") & vbCrLf & vbCrLf
                Else
                    ' HTML mail ends the member line with two <br /> tags and one CRLF.
                    Mdummy = memberText.Trim & " " & tmpID.ToString.PadLeft(MemberFormat, "0") & "<br /><br />" & vbCrLf
                End If
            Else
                ' Empty when off, so Mdummy can be concatenated unconditionally below.
                Mdummy = ""
            End If

            ' ユーザー
            If importFlag = -1 Then
                ' importFlag is compared with -1 in the same way. makeText runs only for imported
                ' recipients.
                Mbody2 = makeText(sendName, sendCompany, sendDepartment, sendTitle)
            Else
                ' When importFlag is not -1, makeText is never called, so sendName, sendCompany,
                ' sendDepartment and sendTitle have no effect on the message at all.
                Mbody2 = ""
            End If

            ' tmpMessage feeds only the plain-text alternative of HTML mail. In HTML mode this
            ' method does not assign strMailBody before this point, so strMailBody must already
            ' hold the body when the method is called.
            tmpMessage = RegexReplace.UntaggedText(Mdummy & Mbody2 & strMailBody)

            ' 差込がある場合
            If InsertFlag > 0 Then
                ' Merge fields in the plain alternative are resolved here only when InsertFlag >
                ' 0.
                tmpMessage = ReplaceString(tmpMessage)
            End If ' 差込がある場合

            ' UTF-8は別途処理
            If Not SslConnMode AndAlso Not blnOAuthConnect Then
                ' 差込があったら変換
                If MailType = 0 Then
                    ' テキスト形式
                    strMailBody = ""

                    ' 差込文字列があるときは変換する
                    If InsertFlag > 0 Then
                        ' Merging always starts from strMailBodyOrg, so values from the previous
                        ' recipient never carry over.
                        DataChar = ReplaceString(strMailBodyOrg)
                    Else
                        ' The String.Replace below returns a new string, so the doubling changes
                        ' DataChar only. strMailBodyOrg keeps the unmodified template for the next
                        ' recipient.
                        DataChar = strMailBodyOrg
                    End If ' 差込文字列があるときは変換する

                    ' String.Replace doubles a dot only when it fills a whole line between two
                    ' CRLFs, so the body cannot contain the lone-dot line that ends the message
                    ' further down. Matches do not overlap: in "a CRLF . CRLF . CRLF b" one pass
                    ' doubles only the first dot. A dot alone on the very first line has no CRLF
                    ' before it and stays single.
                    DataChar = DataChar.Replace(vbCrLf & "." & vbCrLf, vbCrLf & ".." & vbCrLf)
                    ' 体裁を維持する場合  Regular Flag=0:定形、1:変換の結果が同じ
                    If CheckStatusQuo Then
                        ' With CheckStatusQuo the body keeps its layout: setNewLineCode and the
                        ' mobile check are skipped, but the dot doubling above has already been
                        ' applied.
                        strMailBody = DataChar
                    Else
                        ' 定形処理
                        If ((InsertFlag = 0) And (RegularFlag = 0)) Then
                            ' Without merge fields every recipient gets the same converted body.
                            ' setNewLineCode runs once, and its result is reused while RegularFlag
                            ' is 1. This method clears that cache only when InsertFlag > 0, so the
                            ' caller has to reset RegularFlag to 0 whenever strMailBodyOrg
                            ' changes.
                            strRegularMailBody = setNewLineCode(DataChar)
                            ' The flag is raised only after setNewLineCode has returned. If the
                            ' conversion throws, RegularFlag stays 0, and the next call tries the
                            ' conversion again instead of copying a cache that was never filled.
                            RegularFlag = 1
                        ElseIf InsertFlag > 0 Then
                            ' Merged bodies differ per recipient, so the cache is dropped and each
                            ' body is converted separately below.
                            strRegularMailBody = ""
                            ' With InsertFlag above 0 this runs on every call. When InsertFlag is
                            ' 0 and RegularFlag is already 1, neither branch runs, and the body
                            ' cached by an earlier call is kept unchanged.
                            RegularFlag = 0
                        End If ' 差込み処理があったら

                        ' モバイルタグを取り除く。携帯の場合は除く。
                        If CheckMobile Then
                            ' A nonzero result marks a mobile address. cnt is reused later as the
                            ' attachment loop counter.
                            cnt = checkMobileAddress(strToAddress) ' 携帯アドレスかどうかチェック
                            ' Only an exact 0 counts as a non-mobile address. Any other result,
                            ' negative values included, takes the branch that leaves the body
                            ' without setNewLineCode.
                            If cnt = 0 Then
                                ' RegularFlag can be 1 here only when InsertFlag is 0, because
                                ' with merge fields the flag was reset to 0 just above.
                                If RegularFlag = 1 Then
                                    ' The cached text was converted from the first qualifying
                                    ' recipient's DataChar. Without merge fields DataChar is
                                    ' identical for every recipient, so copying the cache gives
                                    ' the same text as converting again.
                                    strMailBody = strRegularMailBody ' 定形処理にする
                                Else
                                    ' This is reached for every merged body. Each recipient's
                                    ' DataChar differs, so it cannot be taken from the cache and
                                    ' is converted on each call.
                                    strMailBody = setNewLineCode(DataChar) ' データ行毎にメール本文を変換
                                End If ' 定形処理なら
                            Else
                                ' Mobile recipients get DataChar as merged and dot-doubled. The
                                ' cache above is still filled when InsertFlag is 0, even if the
                                ' very first recipient is a mobile address, so later non-mobile
                                ' recipients can reuse it.
                                strMailBody = DataChar ' 携帯の場合はモバイルタグを取り除かない
                            End If
                        Else
                            ' Without CheckMobile, every recipient gets the setNewLineCode form of
                            ' the body, mobile or not, either copied from the cache or freshly
                            ' converted.
                            If RegularFlag = 1 Then
                                strMailBody = strRegularMailBody ' 定形処理にする
                            Else
                                ' This is the same per-recipient conversion as in the mobile check
                                ' above. Only the address test is skipped.
                                strMailBody = setNewLineCode(DataChar) ' データ行毎にメール本文を変換
                            End If ' 定形処理なら
                        End If
                    End If ' 体裁を維持する場合
                Else ' テキスト形式
                    ' Only strMailBodyPart(1) is merged. strMailBodyPart(0) and strMailBodyPart(2)
                    ' are used as stored, so merge fields in them stay literal.
                    strMailBodyPart(1) = ""

                    '差込の場合
                    If InsertFlag > 0 Then
                        ' The merge always reads strMailBodyPartOrg(1), so strMailBodyPart(1) can
                        ' be overwritten on every call without losing the template.
                        strMailBodyPart(1) = ReplaceString(strMailBodyPartOrg(1))
                    Else
                        ' Without merge fields the stored middle part is copied as it is. On this
                        ' path the HTML parts never go through the lone-dot doubling that DataChar
                        ' gets.
                        strMailBodyPart(1) = strMailBodyPartOrg(1)
                    End If ' 差込の場合
                End If ' テキスト形式

                ' 件名
                If InsertFlag > 0 Then
                    ' strMailSubject is rebuilt from strMailSubjectORG on every call, so the
                    ' template has to stay in strMailSubjectORG.
                    strMailSubject = ReplaceString(strMailSubjectORG)
                Else
                    ' With InsertFlag 0, every recipient gets the subject template verbatim. The
                    ' encoded-word or SetEmoji call in the branches below receives this value.
                    strMailSubject = strMailSubjectORG
                End If ' 件名

                ' Appends to the shared strToName in place. The caller has to set it fresh for
                ' each recipient, or the suffix is added a second time. The name reaches the To
                ' header only when importFlag is -1.
                If strToName.Length > 0 And Not TitleFlg Then
                    ' With TitleFlg False and strToName "Name", the result is "Name 様". And
                    ' evaluates its left operand first, so strToName must not be Nothing here, or
                    ' the Length call throws before TitleFlg is read.
                    strToName = strToName & " 様"
                End If

                ' Despite the name, this holds local time; the Date header below relies on that.
                Dim utc As Date = DateTime.Now
                ' The "r" format uses the invariant-culture RFC1123 pattern. Weekday and month
                ' abbreviations therefore stay English whatever the current culture, and the text
                ' always ends in the literal "GMT" that the Date header then swaps for the offset.
                Dim strDt As String = utc.ToString("r")

                ' List-Unsubscribe offers only a mailto to strFromAddress, so unsubscribe requests
                ' arrive as mail to the sending address. These two headers and Date open every raw
                ' message, before From.
                strMailMessage = "List-Unsubscribe-Post: List-Unsubscribe=One-Click " & vbCrLf
                ' strFromAddress is placed between "<mailto:" and ">" without any encoding, so it
                ' has to be a bare address with no display name.
                strMailMessage &= "List-Unsubscribe: <mailto:" & strFromAddress & ">" & vbCrLf
                ' DateTime.Now is local time, and the "r" format does not convert it; it only
                ' appends the literal "GMT". Replacing that text with the local offset makes the
                ' label match the time. In a +09:00 zone "...10:30:00 GMT" becomes "...10:30:00
                ' +0900". The offset is "zzz" with its colon removed, so its minutes are kept.
                strMailMessage &= "Date: " & strDt.Replace("GMT", utc.ToString("zzz").Replace(":", "")) & vbCrLf

                ' 通常メール
                If intAttachFileFlag = 0 Then
                    ' Without attachments, MailType 0 produces a single text/plain message. Any
                    ' other value produces multipart/alternative with a plain part and an HTML
                    ' part.
                    If MailType = 0 Then
                        ' テキスト形式

                        If ecnt = 0 Then ' 絵文字処理
                            ' With ecnt = 0 no emoji or carrier handling happens, and every
                            ' recipient gets CharCode and CTEncoding as configured.
                            If strSenderName.Length > 0 Then
                                ' The charset label of each encoded-word must name the encoding
                                ' GetBase64String used, or clients show a garbled name. The
                                ' display part is followed by "<" with no space between them.
                                strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                            Else
                                ' With no sender name, the address doubles as the display name.
                                strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                            End If
                            ' An empty ReplyAddress means no Reply-To header at all.
                            If ReplyAddress = "" Then
                            Else
                                ' ReplyAddress is written exactly as given, with no encoded-word.
                                ' A non-ASCII display name inside it would therefore have to be
                                ' encoded before it reaches this method.
                                strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                            End If
                            ' The display name is used only for imported recipients. Otherwise To
                            ' carries the bare address even when strToName is set.
                            If strToName.Length > 0 And importFlag = -1 Then
                                ' The result has the form "To: =?LABEL?B?encoded-name?=<address>".
                                ' The label is CharCodeUC as computed at the start of the call,
                                ' which this branch does not change.
                                strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                            Else
                                ' The bare address is written without angle brackets. From, Cc and
                                ' the named To form wrap their address in them.
                                strMailMessage &= "To: " & strToAddress & vbCrLf
                            End If
                            ' Length is read directly, so strCcAddress must not be Nothing. An
                            ' empty string skips the Cc header entirely, and strCcName is then
                            ' never read.
                            If strCcAddress.Length = 0 Then
                            Else
                                If strCcName.Length = 0 Then
                                    ' Without a Cc name the address is written bare, just like the
                                    ' unnamed To header.
                                    strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                Else
                                    ' The Cc display name carries the same CharCodeUC label as
                                    ' From and To, so all encoded-words in this message name one
                                    ' charset.
                                    strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                End If
                            End If

                            ' An empty subject is written as an empty header instead of an
                            ' encoded-word of nothing.
                            If strMailSubject.Length = 0 Then
                                ' The header name is still written, so the message always has a
                                ' Subject line, even an empty one.
                                strMailMessage &= "Subject: " & vbCrLf
                            Else
                                ' The subject becomes a single encoded-word with no folding, so a
                                ' long subject yields one long header line.
                                strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & GetBase64String(strMailSubject) & "?=" & vbCrLf
                            End If
                            ' The angle brackets around the ID built at the start of the call are
                            ' added here.
                            strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                            strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                            ' The header uses CharCode as given, while the encoded-words use the
                            ' upper-case CharCodeUC; both name the same charset.
                            strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                            ' The body from UCtoCharaCode is appended without further encoding, so
                            ' CTEncoding has to name the form UCtoCharaCode produces.
                            strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf
                            ' ImportanceHeader is appended verbatim, and nothing is added after it
                            ' on the same line. It has to be empty or end with its own CRLF.
                            strMailMessage &= ImportanceHeader
                            ' DNT adds a Disposition-Notification-To header, which asks the
                            ' recipient's mail client for a read notification addressed to
                            ' strFromAddress.
                            If DNT Then
                                If strSenderName.Length = 0 Then
                                    ' Without a sender name, the address is repeated as the
                                    ' display name, the same as in the unnamed From form.
                                    strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                Else
                                    ' The named form reuses the same encoded sender name that From
                                    ' carries.
                                    strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                End If
                            End If
                            ' The second CRLF ends the header block, and any header appended after
                            ' this line would land in the body. X-Mailer therefore has to stay the
                            ' last header.
                            strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                            ' The trailing CRLF makes the "." written next start its own line even
                            ' when the converted body does not end with a line break. Only
                            ' strMailBody went through the dot doubling; Mdummy and Mbody2 are
                            ' joined in front of it afterwards.
                            strMailMessage &= UCtoCharaCode(Mdummy & Mbody2 & strMailBody) & vbCrLf
                            ' A line holding only "." marks the end of the message data, which is
                            ' why lone-dot lines in the body are doubled above.
                            strMailMessage &= "." & vbCrLf
                        Else ' 絵文字処理
                            ' 絵文字処理
                            If strToAddress.EndsWith("@docomo.ne.jp") Or strToAddress.EndsWith("@ezweb.ne.jp") Then
                                ' CharCode is switched before the first header, so every
                                ' encoded-word and charset label in this message agrees. EndsWith
                                ' compares case-sensitively, so an upper-case domain falls through
                                ' to the last branch. The new CharCode stays in effect after this
                                ' call.
                                CharCode = MAIL_CHARACTER_CODE
                                ' CharCodeUC was derived from the old CharCode at the start of the
                                ' call, so it is recomputed here before the first encoded-word
                                ' uses it.
                                CharCodeUC = UCase(CharCode)

                                ' From here on, From, To, Cc and Disposition-Notification-To use
                                ' the switched upper-case label.
                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' SetEmoji's result is placed between ?B? and ?=, so with mode
                                    ' 0 it has to yield the Base64 text of the subject. The label
                                    ' here uses CharCode, not CharCodeUC.
                                    strMailMessage &= "Subject: =?" & CharCode & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                                ' The transfer encoding is fixed to base64 because the body below
                                ' is SetEmoji output written as is, not UCtoCharaCode output.
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf

                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                ' The headers declare base64, so SetEmoji in mode 1 has to return
                                ' the body already as base64 lines. Nothing after it encodes the
                                ' text further.
                                strMailMessage &= SetEmoji(Mdummy & Mbody2 & strMailBody, 1) & vbCrLf

                                ' The base64 alphabet contains no ".". As long as SetEmoji's
                                ' output is pure base64, the body cannot contain a lone-dot line
                                ' that would end the message early.
                                strMailMessage &= "." & vbCrLf
                            ElseIf strToAddress.EndsWith("@softbank.ne.jp") Or strToAddress.EndsWith("@i.softbank.jp") Or strToAddress.EndsWith("@disney.ne.jp") Then
                                ' These three domains always get UTF-8, which is why the
                                ' encoded-words below hard-code the UTF-8 label. Several header
                                ' lines here end with a bare LF, while Reply-To, Cc, Message-ID,
                                ' the DNT lines and X-Mailer end with CRLF. Changing either set
                                ' changes the exact bytes these domains receive.
                                CharCode = "utf-8"
                                ' UCase turns "utf-8" into "UTF-8". The Cc and
                                ' Disposition-Notification-To encoded-words, which use CharCodeUC,
                                ' therefore carry the same label as the hard-coded UTF-8 ones.
                                CharCodeUC = UCase(CharCode)

                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?UTF-8?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    ' The recipient name is labelled with the literal UTF-8, not
                                    ' CharCodeUC. Both produce the same text in this branch.
                                    strMailMessage &= "To: =?UTF-8?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        ' CharCodeUC reads "UTF-8" at this point, so this named Cc
                                        ' matches the hard-coded labels on From and To.
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                ' There is no empty-subject check here, so an empty subject still
                                ' yields an encoded-word built from SetEmoji's output.
                                strMailMessage &= "Subject: =?UTF-8?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbLf
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbLf
                                ' charset is quoted here and unquoted in the other text-only
                                ' branches.
                                strMailMessage &= "Content-Type: text/plain; charset=""UTF-8""" & vbLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbLf

                                ' ImportanceHeader supplies its own line end, so whether that
                                ' header ends in CRLF or LF depends on its value, not on this
                                ' branch.
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                ' X-Mailer and the blank line after it use CRLF. The header block
                                ' therefore ends with CRLF CRLF even though several headers above
                                ' end with a bare LF.
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                ' The body is SetEmoji mode 1 output, written without
                                ' UCtoCharaCode, which matches the fixed base64 declared above.
                                strMailMessage &= SetEmoji(Mdummy & Mbody2 & strMailBody, 1) & vbLf

                                ' In this branch the body and the final dot line end with a bare
                                ' LF.
                                strMailMessage &= "." & vbLf
                            ElseIf strToAddress.EndsWith("@willcom.com") Or strToAddress.EndsWith("@pdx.ne.jp") Or strToAddress.EndsWith(".pdx.ne.jp") Then
                                ' Same charset as the @docomo.ne.jp and @ezweb.ne.jp branch.
                                CharCode = MAIL_CHARACTER_CODE
                                ' CharCodeUC becomes the upper-case form of MAIL_CHARACTER_CODE,
                                ' the same pair of values as in the first carrier group.
                                CharCodeUC = UCase(CharCode)
                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' As in the first carrier group, the subject label uses
                                    ' CharCode while From, To and Cc use CharCodeUC.
                                    strMailMessage &= "Subject: =?" & CharCode & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                ' The body passes through SetEmoji mode 1 only, matching the
                                ' base64 declared in the header above.
                                strMailMessage &= SetEmoji(Mdummy & Mbody2 & strMailBody, 1) & vbCrLf

                                strMailMessage &= "." & vbCrLf
                            ElseIf strToAddress.EndsWith("@emnet.ne.jp") Then
                                ' This domain gets "shift-jis", not MAIL_CHARACTER_CODE.
                                CharCode = "shift-jis"
                                ' "shift-jis" becomes "SHIFT-JIS" for the encoded-words in From,
                                ' To, Cc and Disposition-Notification-To. The Subject label and
                                ' the Content-Type charset keep the lower-case form.
                                CharCodeUC = UCase(CharCode)


                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject label here is CharCode, so it reads "shift-jis"
                                    ' in lower case.
                                    strMailMessage &= "Subject: =?" & CharCode & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                ' The body is SetEmoji mode 1 output and is declared base64 above,
                                ' with CTEncoding unused in this branch.
                                strMailMessage &= SetEmoji(Mdummy & Mbody2 & strMailBody, 1) & vbCrLf

                                strMailMessage &= "." & vbCrLf
                            Else
                                ' For any other address while ecnt is nonzero, CharCode is still
                                ' reset to MAIL_CHARACTER_CODE. The body goes through SetEmoji and
                                ' then UCtoCharaCode, so the transfer encoding is CTEncoding
                                ' rather than fixed base64.
                                CharCode = MAIL_CHARACTER_CODE
                                ' This is recomputed after the switch, as in the carrier branches,
                                ' so the encoded-words below use the new label.
                                CharCodeUC = UCase(CharCode)


                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' Unlike the carrier branches, the generic branch labels the
                                    ' SetEmoji subject with CharCodeUC.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                                ' CTEncoding applies here because the body below is converted by
                                ' UCtoCharaCode as its last step.
                                strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                ' Here mode 1 output is handed to UCtoCharaCode for a further
                                ' conversion, while the carrier branches above write SetEmoji
                                ' output directly.
                                strMailMessage &= UCtoCharaCode(SetEmoji(Mdummy & Mbody2 & strMailBody, 1)) & vbCrLf

                                strMailMessage &= "." & vbCrLf
                            End If
                        End If ' 絵文字処理
                    Else ' テキスト形式
                        ' 絵文字処理
                        If ecnt = 0 Then
                            ' The boundary is two Rnd values and the current second, for example
                            ' "----SEPARATE_WORD_0.12345670.5432101.37". It is rebuilt for every
                            ' message and must not appear as a line in any part.
                            Boundary1 = "----SEPARATE_WORD_" & Rnd() & Rnd() & "." & Second(Now)

                            ' In the HTML branch with ecnt 0, CharCode is never switched. All
                            ' headers and both parts use the charset in effect on entry.
                            If strSenderName.Length > 0 Then
                                strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                            Else
                                strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                            End If
                            If ReplyAddress = "" Then
                            Else
                                strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                            End If
                            If strToName.Length > 0 And importFlag = -1 Then
                                strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                            Else
                                strMailMessage &= "To: " & strToAddress & vbCrLf
                            End If
                            If strCcAddress.Length = 0 Then
                            Else
                                If strCcName.Length = 0 Then
                                    strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                Else
                                    strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                End If
                            End If

                            If strMailSubject.Length = 0 Then
                                strMailMessage &= "Subject: " & vbCrLf
                            Else
                                ' The HTML subject is encoded with GetBase64String, the same as in
                                ' text mail, because no emoji handling applies when ecnt is 0.
                                strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & GetBase64String(strMailSubject) & "?=" & vbCrLf
                            End If
                            strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                            strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                            ' The continuation line starts with spaces, which folds it into the
                            ' Content-Type header.
                            strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                            strMailMessage &= ImportanceHeader
                            If DNT Then
                                If strSenderName.Length = 0 Then
                                    strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                End If
                            End If
                            ' After the blank line come the preamble and the alternatives. The
                            ' plain part comes first and the HTML part last, and MIME readers
                            ' prefer the last alternative they can display.
                            strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                            ' Text before the first delimiter is preamble, which MIME readers do
                            ' not display.
                            strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                            ' Each part opens with "--" and the boundary on a line of its own,
                            ' followed by its headers. The two CRLFs after
                            ' Content-Transfer-Encoding leave the blank line that ends the part
                            ' headers.
                            strMailMessage &= "--" & Boundary1 & vbCrLf
                            ' The charset parameter is folded onto an indented continuation line
                            ' and written unquoted.
                            strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=" & CharCode & vbCrLf
                            strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf & vbCrLf
                            ' The plain alternative is tmpMessage, the tag-stripped text built
                            ' above, not strMailBody.
                            strMailMessage &= UCtoCharaCode(tmpMessage) & vbCrLf
                            ' The CRLF after the plain text is directly followed by this
                            ' delimiter. In MIME that CRLF belongs to the delimiter, so the plain
                            ' part does not gain an extra trailing line break from it.
                            strMailMessage &= "--" & Boundary1 & vbCrLf
                            ' The HTML part declares the same CharCode and CTEncoding as the plain
                            ' part, since both texts are produced by UCtoCharaCode.
                            strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=" & CharCode & vbCrLf
                            strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf & vbCrLf
                            ' When a member number, an imported user block or merge fields apply,
                            ' the HTML is reassembled so that Mdummy and Mbody2 sit between
                            ' strMailBodyPart(0) and the merged strMailBodyPart(1). Otherwise the
                            ' two parts are used as stored, since strMailBodyPart(2) follows.
                            If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                ' With only the member number on, the HTML becomes part 0, then
                                ' the member text with its two <br /> tags, then part 1. Mbody2 is
                                ' empty in that case. The member line therefore sits after part 0,
                                ' not at the very start of the HTML.
                                strMailMessage &= UCtoCharaCode(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1)) & vbCrLf
                            Else
                                ' This branch is taken only when Mdummy and Mbody2 are both empty,
                                ' so the result is what the other branch would produce for the
                                ' same parts.
                                strMailMessage &= UCtoCharaCode(strMailBodyPart(0) & strMailBodyPart(1)) & vbCrLf
                            End If
                            ' strMailBodyPart(2) is appended in both cases and skips
                            ' UCtoCharaCode, so it must already be in the target form.
                            strMailMessage &= strMailBodyPart(2) & vbCrLf
                            ' The closing delimiter is "--", the boundary, then "--".
                            strMailMessage &= "--" & Boundary1 & "--" & vbCrLf
                            ' The closing delimiter already ends with CRLF, so the terminating dot
                            ' line can follow directly.
                            strMailMessage &= "." & vbCrLf
                        Else ' 絵文字処理
                            ' 絵文字処理
                            If strToAddress.EndsWith("@docomo.ne.jp") Or strToAddress.EndsWith("@ezweb.ne.jp") Then
                                ' Unlike the text-only branch for these domains, CharCode is not
                                ' switched here. The headers and charset labels use whatever
                                ' CharCode holds.
                                Boundary1 = "----SEPARATE_WORD_" & Rnd() & Rnd() & "." & Second(Now)

                                ' In this HTML branch the labels come from CharCodeUC as computed
                                ' on entry, since CharCode is left unchanged.
                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject goes through SetEmoji mode 0 and is labelled
                                    ' with CharCodeUC, unlike the text-only branch for these
                                    ' domains, which uses CharCode.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=" & CharCode & vbCrLf
                                ' Fixed base64 matches the SetEmoji output written below instead
                                ' of CTEncoding.
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' Both alternatives, including strMailBodyPart(2), go through
                                ' SetEmoji and are sent as base64.
                                strMailMessage &= SetEmoji(tmpMessage, 1) & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' This is the same assembly rule as in the ecnt 0 branch, but the
                                ' assembled HTML goes through SetEmoji as a whole.
                                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1), 1) & vbCrLf
                                Else
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & strMailBodyPart(1), 1) & vbCrLf
                                End If
                                strMailMessage &= SetEmoji(strMailBodyPart(2), 1) & vbCrLf
                                strMailMessage &= "--" & Boundary1 & "--" & vbCrLf
                                ' With all parts in base64, no body line can consist of a lone
                                ' dot, so no doubling precedes this terminator.
                                strMailMessage &= "." & vbCrLf
                            ElseIf strToAddress.EndsWith("@softbank.ne.jp") Or strToAddress.EndsWith("@i.softbank.jp") Or strToAddress.EndsWith("@disney.ne.jp") Then
                                ' The part headers below hard-code "UTF-8". Unlike the text-only
                                ' branch for these domains, every line here ends with CRLF.
                                CharCode = "utf-8"
                                ' CharCodeUC becomes "UTF-8", so the Cc and
                                ' Disposition-Notification-To encoded-words agree with the
                                ' hard-coded labels.
                                CharCodeUC = UCase(CharCode)

                                Boundary1 = "----SEPARATE_WORD_" & Rnd() & Rnd() & "." & Second(Now)

                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?UTF-8?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?UTF-8?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        ' CharCodeUC reads "UTF-8" here, matching the literal
                                        ' labels on From and To.
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                ' No empty-subject check in this branch either; the encoded-word
                                ' is always written.
                                strMailMessage &= "Subject: =?UTF-8?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                ' The charset is quoted here, while the other HTML branches
                                ' without attachments write it unquoted.
                                strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=""UTF-8""" & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' The plain alternative is SetEmoji mode 1 output of the
                                ' tag-stripped text, declared base64 above.
                                strMailMessage &= SetEmoji(tmpMessage, 1) & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=""UTF-8""" & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1), 1) & vbCrLf
                                Else
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & strMailBodyPart(1), 1) & vbCrLf
                                End If
                                ' The tail part is converted by SetEmoji separately and written as
                                ' its own base64 run after the assembled HTML.
                                strMailMessage &= SetEmoji(strMailBodyPart(2), 1) & vbCrLf
                                strMailMessage &= "--" & Boundary1 & "--" & vbCrLf
                                strMailMessage &= "." & vbCrLf
                            ElseIf strToAddress.EndsWith("@willcom.com") Or strToAddress.EndsWith("@pdx.ne.jp") Or strToAddress.EndsWith(".pdx.ne.jp") Then
                                ' Unlike the text-only branch for these domains, CharCode is not
                                ' switched here. The labels use whatever CharCode holds on entry,
                                ' which can be a value set by an earlier recipient's branch.
                                Boundary1 = "----SEPARATE_WORD_" & Rnd() & Rnd() & "." & Second(Now)

                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject is labelled with CharCodeUC, while the text-only
                                    ' branch for these domains labels it with CharCode.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                ' The charset is unquoted and comes from CharCode as found on
                                ' entry.
                                strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                strMailMessage &= SetEmoji(tmpMessage, 1) & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1), 1) & vbCrLf
                                Else
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & strMailBodyPart(1), 1) & vbCrLf
                                End If
                                strMailMessage &= SetEmoji(strMailBodyPart(2), 1) & vbCrLf
                                strMailMessage &= "--" & Boundary1 & "--" & vbCrLf
                                strMailMessage &= "." & vbCrLf
                            Else
                                ' The generic HTML emoji branch keeps CharCode as it is on entry
                                ' and switches nothing before writing the headers.
                                Boundary1 = "----SEPARATE_WORD_" & Rnd() & Rnd() & "." & Second(Now)

                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject goes through SetEmoji mode 0 with the CharCodeUC
                                    ' label, as in the other HTML emoji branches.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' The plain alternative is always SetEmoji mode 1 output here and
                                ' is declared base64, even though the HTML part below uses
                                ' CTEncoding.
                                strMailMessage &= SetEmoji(tmpMessage, 1) & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=" & CharCode & vbCrLf
                                ' The plain part above is base64 from SetEmoji, while this HTML
                                ' part uses CTEncoding because it passes through UCtoCharaCode.
                                strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf & vbCrLf
                                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                    ' SetEmoji runs first and UCtoCharaCode converts its result.
                                    ' Swapping the calls changes what SetEmoji receives.
                                    strMailMessage &= UCtoCharaCode(SetEmoji(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1), 1)) & vbCrLf
                                Else
                                    strMailMessage &= UCtoCharaCode(SetEmoji(strMailBodyPart(0) & strMailBodyPart(1), 1)) & vbCrLf
                                End If
                                ' The tail part goes through SetEmoji alone, without
                                ' UCtoCharaCode, while the parts before it were converted by
                                ' UCtoCharaCode after SetEmoji.
                                strMailMessage &= SetEmoji(strMailBodyPart(2), 1) & vbCrLf
                                strMailMessage &= "--" & Boundary1 & "--" & vbCrLf
                                strMailMessage &= "." & vbCrLf
                            End If
                        End If ' 絵文字処理
                    End If
                ElseIf intAttachFileFlag > 0 Then
                    ' Boundary1 delimits the outer multipart/mixed that holds the attachments.
                    ' Boundary2 delimits the multipart/alternative nested in it for HTML mail. The
                    ' 0 and 1 after SEPARATE_WORD_ keep the two distinct even if the random parts
                    ' coincide.
                    Boundary1 = "----SEPARATE_WORD_0" & Rnd() & Rnd() & "." & Second(Now)
                    ' Boundary2 is written only in the HTML attachment branches; text mail with
                    ' attachments uses Boundary1 alone. A value looks like "----SEPARATE_WORD_1"
                    ' followed by two Rnd values, a dot and the current second.
                    Boundary2 = "----SEPARATE_WORD_1" & Rnd() & Rnd() & "." & Second(Now)
                    ' Another doubling pass over strMailBody. A text body built from DataChar has
                    ' already had one pass. Repeating it never turns ".." into "...", because ".."
                    ' no longer matches. It does catch a lone dot that directly followed another
                    ' lone dot and was skipped by the non-overlapping first pass.
                    strMailBody = strMailBody.Replace(vbCrLf & "." & vbCrLf, vbCrLf & ".." & vbCrLf)

                    ' MailType 0 gives multipart/mixed with one text part followed by the
                    ' attachments. Any other value nests a multipart/alternative as the first part
                    ' of the mixed message.
                    If MailType = 0 Then ' テキスト形式
                        ' 絵文字処理
                        If ecnt = 0 Then
                            If strSenderName.Length > 0 Then
                                strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                            Else
                                strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                            End If
                            If ReplyAddress = "" Then
                            Else
                                strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                            End If
                            If strToName.Length > 0 And importFlag = -1 Then
                                strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                            Else
                                strMailMessage &= "To: " & strToAddress & vbCrLf
                            End If
                            If strCcAddress.Length = 0 Then
                            Else
                                If strCcName.Length = 0 Then
                                    strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                Else
                                    strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                End If
                            End If

                            If strMailSubject.Length = 0 Then
                                strMailMessage &= "Subject: " & vbCrLf
                            Else
                                strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & GetBase64String(strMailSubject) & "?=" & vbCrLf
                            End If
                            strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                            strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                            ' Unlike the HTML attachment branches, the boundary parameter stays on
                            ' the same line with no folding.
                            strMailMessage &= "Content-Type: multipart/mixed; boundary=""" & Boundary1 & """" & vbCrLf
                            strMailMessage &= ImportanceHeader
                            If DNT Then
                                If strSenderName.Length = 0 Then
                                    strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                End If
                            End If
                            strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                            ' The preamble sits between the header block and the first delimiter
                            ' and is not shown by MIME readers.
                            strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                            ' The text body is the first part of the mixed message; attachments
                            ' follow in the loop below.
                            strMailMessage &= "--" & Boundary1 & vbCrLf
                            ' The text part's Content-Type is written on one line with an unquoted
                            ' charset, while the HTML attachment branches fold it and quote the
                            ' value.
                            strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                            strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf & vbCrLf
                            ' Each further pass can only double a lone-dot line that the previous
                            ' pass skipped, so running it again here leaves already doubled lines
                            ' as they are.
                            strMailBody = strMailBody.Replace(vbCrLf & "." & vbCrLf, vbCrLf & ".." & vbCrLf)
                            ' No closing delimiter is written in any of the text branches. The
                            ' shared loop after them appends each attachment's delimiter and the
                            ' final one.
                            strMailMessage &= UCtoCharaCode(Mdummy & Mbody2 & strMailBody) & vbCrLf
                        Else ' 絵文字処理
                            ' 絵文字処理
                            If strToAddress.EndsWith("@docomo.ne.jp") Or strToAddress.EndsWith("@ezweb.ne.jp") Then
                                ' In attachment mail CharCode is not switched for these domains;
                                ' the labels use the current CharCode.
                                If strSenderName.Length > 0 Then
                                    ' In attachment mail these domains keep the CharCode found on
                                    ' entry, so CharCodeUC from the start of the call labels the
                                    ' headers.
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/mixed; boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' The doubled text is written back into strMailBody itself, so the
                                ' shared field keeps the doubled form after this call returns.
                                strMailBody = strMailBody.Replace(vbCrLf & "." & vbCrLf, vbCrLf & ".." & vbCrLf)
                                ' The body is SetEmoji mode 1 output under the base64 header
                                ' above. The attachments follow through the shared loop.
                                strMailMessage &= SetEmoji(Mdummy & Mbody2 & strMailBody, 1) & vbCrLf
                            ElseIf strToAddress.EndsWith("@softbank.ne.jp") Or strToAddress.EndsWith("@i.softbank.jp") Or strToAddress.EndsWith("@disney.ne.jp") Then
                                ' As in the text-only branch, several lines end with a bare LF,
                                ' including the preamble and the first delimiter line. The others
                                ' keep CRLF.
                                CharCode = "utf-8"
                                ' CharCodeUC becomes "UTF-8", so the Cc and DNT encoded-words
                                ' agree with the hard-coded labels in this branch.
                                CharCodeUC = UCase(CharCode)

                                If strSenderName.Length > 0 Then
                                    ' In this branch, From ends with a bare LF.
                                    strMailMessage &= "From: =?UTF-8?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?UTF-8?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                ' Nothing checks for an empty subject here. The encoded-word is
                                ' built from SetEmoji mode 0 output whether or not the subject is
                                ' empty.
                                strMailMessage &= "Subject: =?UTF-8?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbLf
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbLf
                                ' The mixed Content-Type ends with a bare LF and keeps the
                                ' boundary on the same line.
                                strMailMessage &= "Content-Type: multipart/mixed; boundary=""" & Boundary1 & """" & vbLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                ' X-Mailer and the blank line keep CRLF, so the header block still
                                ' ends in CRLF CRLF.
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                ' The preamble and its blank line use bare LF, unlike the other
                                ' attachment branches.
                                strMailMessage &= "This is a multi-part message in MIME format." & vbLf & vbLf
                                strMailMessage &= "--" & Boundary1 & vbLf

                                strMailMessage &= "Content-Type: text/plain; charset=""UTF-8""" & vbLf
                                ' The part headers end with two bare LFs, leaving an LF-only blank
                                ' line before the base64 body.
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbLf & vbLf
                                ' This pattern needs a CRLF before the dot and a bare LF after it,
                                ' so a lone-dot line ending in CRLF does not match. A match also
                                ' replaces the preceding CRLF with LF: "a CRLF . LF b" becomes "a
                                ' LF .. LF b".
                                strMailBody = strMailBody.Replace(vbCrLf & "." & vbLf, vbLf & ".." & vbLf)
                                ' The body ends with a bare LF, while the delimiters written by
                                ' the attachment loop afterwards end with CRLF.
                                strMailMessage &= SetEmoji(Mdummy & Mbody2 & strMailBody, 1) & vbLf
                            ElseIf strToAddress.EndsWith("@emnet.ne.jp") Then
                                ' CharCode is not switched to shift-jis in attachment mail, unlike
                                ' the text-only branch for this domain.
                                If strSenderName.Length > 0 Then
                                    ' In attachment mail this domain keeps the CharCode found on
                                    ' entry, so CharCodeUC as computed at the start labels the
                                    ' headers.
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject label is CharCodeUC, while the text-only branch
                                    ' for this domain labels it with CharCode.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/mixed; boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' This pass only changes lone-dot lines that earlier passes
                                ' skipped, and the result stays in strMailBody.
                                strMailBody = strMailBody.Replace(vbCrLf & "." & vbCrLf, vbCrLf & ".." & vbCrLf)
                                ' The body is SetEmoji mode 1 output declared base64 above. The
                                ' attachments follow through the shared loop.
                                strMailMessage &= SetEmoji(Mdummy & Mbody2 & strMailBody, 1) & vbCrLf
                            ElseIf strToAddress.EndsWith("@willcom.com") Or strToAddress.EndsWith("@pdx.ne.jp") Or strToAddress.EndsWith(".pdx.ne.jp") Then
                                ' CharCode is not switched for these domains in attachment mail.
                                If strSenderName.Length > 0 Then
                                    ' The labels come from CharCodeUC as computed on entry,
                                    ' because CharCode is not switched in this branch.
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/mixed; boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                strMailBody = strMailBody.Replace(vbCrLf & "." & vbCrLf, vbCrLf & ".." & vbCrLf)
                                ' This is the same base64 body as the other carrier attachment
                                ' branches, written without UCtoCharaCode.
                                strMailMessage &= SetEmoji(Mdummy & Mbody2 & strMailBody, 1) & vbCrLf
                            Else
                                ' The generic attachment branch also leaves CharCode unchanged, so
                                ' the charset in effect on entry labels every header and part.
                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject uses SetEmoji mode 0 under the CharCodeUC label,
                                    ' like the other non-UTF-8 emoji branches.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/mixed; boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain; charset=" & CharCode & vbCrLf
                                ' CTEncoding applies because UCtoCharaCode is the last conversion
                                ' of the body below.
                                strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf & vbCrLf
                                strMailBody = strMailBody.Replace(vbCrLf & "." & vbCrLf, vbCrLf & ".." & vbCrLf)
                                ' SetEmoji runs first and UCtoCharaCode converts its result, as in
                                ' the generic branch without attachments.
                                strMailMessage &= UCtoCharaCode(SetEmoji(Mdummy & Mbody2 & strMailBody, 1)) & vbCrLf
                            End If
                        End If ' 絵文字処理

                        ' 添付ファイルがある場合

                        For cnt = 0 To (intAttachFileFlag - 1)
                            ' Each attachment gets a delimiter line followed by
                            ' strAttachMessage(cnt) exactly as stored. Every entry therefore has
                            ' to carry its own part headers, blank line and trailing CRLF. The
                            ' array needs at least intAttachFileFlag entries. cnt is a Short, so a
                            ' very large count overflows and ends in the Catch below.
                            strMailMessage &= "--" & Boundary1 & vbCrLf

                            ' With intAttachFileFlag 2, cnt runs 0 then 1, writing two delimiters
                            ' each followed by its stored entry, and the closing delimiter comes
                            ' after the loop. With 0 or less the loop body never runs and only the
                            ' closing delimiter is written.
                            strMailMessage &= strAttachMessage(cnt)
                        Next

                        ' Closes the outer multipart and ends the message with the lone-dot line.
                        strMailMessage &= "--" & Boundary1 & "--" & vbCrLf & "." & vbCrLf
                    Else ' テキスト形式
                        ' 絵文字処理
                        If ecnt = 0 Then
                            ' In HTML attachment mail with ecnt 0, CharCode is never switched, so
                            ' every label uses the charset found on entry.
                            If strSenderName.Length > 0 Then
                                strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                            Else
                                strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                            End If
                            If ReplyAddress = "" Then
                            Else
                                strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                            End If
                            If strToName.Length > 0 And importFlag = -1 Then
                                strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                            Else
                                strMailMessage &= "To: " & strToAddress & vbCrLf
                            End If
                            If strCcAddress.Length = 0 Then
                            Else
                                If strCcName.Length = 0 Then
                                    strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                Else
                                    strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                End If
                            End If

                            If strMailSubject.Length = 0 Then
                                strMailMessage &= "Subject: " & vbCrLf
                            Else
                                ' The subject is encoded with GetBase64String, as in every branch
                                ' where ecnt is 0.
                                strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & GetBase64String(strMailSubject) & "?=" & vbCrLf
                            End If
                            strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                            strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                            ' The boundary parameter is folded onto an indented continuation line
                            ' here, unlike the text attachment branch.
                            strMailMessage &= "Content-Type: multipart/mixed;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                            strMailMessage &= ImportanceHeader
                            If DNT Then
                                If strSenderName.Length = 0 Then
                                    strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                End If
                            End If
                            strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                            strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                            ' The first part of the mixed message is the alternative container,
                            ' whose own headers follow.
                            strMailMessage &= "--" & Boundary1 & vbCrLf
                            ' The three CRLFs end this header line, end the part's header block,
                            ' and leave one empty preamble line before the first inner delimiter.
                            strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary2 & """" & vbCrLf & vbCrLf & vbCrLf
                            ' The inner delimiter opens the plain alternative inside the nested
                            ' multipart.
                            strMailMessage &= "--" & Boundary2 & vbCrLf
                            ' In the attachment branches the charset value is quoted, while the
                            ' HTML branches without attachments leave it unquoted.
                            strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=""" & CharCode & """" & vbCrLf
                            ' This ecnt = 0 branch still passes the plain part through SetEmoji,
                            ' which is why its transfer encoding is base64 and not CTEncoding.
                            strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                            ' The first CRLF ends the base64 text. The second leaves an empty line
                            ' before the next inner delimiter, which MIME counts as part content.
                            strMailMessage &= SetEmoji(tmpMessage, 1) & vbCrLf & vbCrLf
                            strMailMessage &= "--" & Boundary2 & vbCrLf
                            strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=""" & CharCode & """" & vbCrLf
                            ' The HTML part declares CTEncoding because its main text below passes
                            ' through UCtoCharaCode.
                            strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf & vbCrLf
                            If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                ' This is the same assembly rule as without attachments; the
                                ' member line and the user block follow part 0.
                                strMailMessage &= UCtoCharaCode(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1)) & vbCrLf
                            Else
                                ' Mdummy and Mbody2 are both empty when this branch runs, so
                                ' skipping them changes nothing.
                                strMailMessage &= UCtoCharaCode(strMailBodyPart(0) & strMailBodyPart(1)) & vbCrLf
                            End If
                            ' The two trailing CRLFs come before the inner closing delimiter,
                            ' which is written once after all branches.
                            strMailMessage &= strMailBodyPart(2) & vbCrLf & vbCrLf
                        Else ' 絵文字処理
                            ' 絵文字処理
                            If strToAddress.EndsWith("@docomo.ne.jp") Or strToAddress.EndsWith("@ezweb.ne.jp") Then
                                ' CharCode is not switched for these domains here either, so the
                                ' quoted charset values and the labels come from the entry value.
                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject is SetEmoji mode 0 output under the CharCodeUC
                                    ' label.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/mixed;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                ' These are the same three line ends as in the ecnt 0 branch: end
                                ' of header, end of part headers, and one empty preamble line.
                                strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary2 & """" & vbCrLf & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary2 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=""" & CharCode & """" & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' The plain alternative is SetEmoji mode 1 output of the
                                ' tag-stripped text, followed by an empty line.
                                strMailMessage &= SetEmoji(tmpMessage, 1) & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary2 & vbCrLf
                                strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=""" & CharCode & """" & vbCrLf
                                ' In this branch the HTML part is declared base64 as well, because
                                ' it is written as SetEmoji output without UCtoCharaCode.
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                    ' The assembled HTML goes through SetEmoji as one string,
                                    ' member line and user block included.
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1), 1) & vbCrLf
                                Else
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & strMailBodyPart(1), 1) & vbCrLf
                                End If
                                ' The trailing empty line precedes the inner closing delimiter
                                ' written after all branches.
                                strMailMessage &= SetEmoji(strMailBodyPart(2), 1) & vbCrLf & vbCrLf
                            ElseIf strToAddress.EndsWith("@softbank.ne.jp") Or strToAddress.EndsWith("@i.softbank.jp") Or strToAddress.EndsWith("@disney.ne.jp") Then
                                CharCode = "utf-8"
                                ' CharCodeUC becomes "UTF-8" for the Cc and DNT encoded-words.
                                CharCodeUC = UCase(CharCode)

                                If strSenderName.Length > 0 Then
                                    ' From ends with a bare LF, like the other UTF-8 branches with
                                    ' LF endings.
                                    strMailMessage &= "From: =?UTF-8?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    ' The recipient name carries the literal UTF-8 label;
                                    ' CharCodeUC would give the same text here.
                                    strMailMessage &= "To: =?UTF-8?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                ' Unlike the other emoji branches, this subject goes through
                                ' GetBase64String rather than SetEmoji. It is also written even
                                ' when empty.
                                strMailMessage &= "Subject: =?UTF-8?B?" & GetBase64String(strMailSubject) & "?=" & vbLf
                                ' Message-ID keeps CRLF while its neighbours in this branch end
                                ' with LF.
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbLf
                                ' The Content-Type is folded with a bare LF before the indented
                                ' boundary line.
                                strMailMessage &= "Content-Type: multipart/mixed;" & vbLf & "        boundary=""" & Boundary1 & """" & vbLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                ' X-Mailer with CRLF CRLF ends the header block, even after
                                ' LF-terminated headers.
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                ' The preamble and its blank line use bare LF.
                                strMailMessage &= "This is a multi-part message in MIME format." & vbLf & vbLf
                                strMailMessage &= "--" & Boundary1 & vbLf
                                ' The three bare LFs play the same role as the three CRLFs in the
                                ' other HTML attachment branches.
                                strMailMessage &= "Content-Type: multipart/alternative;" & vbLf & "        boundary=""" & Boundary2 & """" & vbLf & vbLf & vbLf
                                strMailMessage &= "--" & Boundary2 & vbLf
                                strMailMessage &= "Content-Type: text/plain;" & vbLf & "        charset=""UTF-8""" & vbLf
                                ' This Content-Transfer-Encoding line ends with CRLF CRLF, while
                                ' the surrounding part headers end with bare LF.
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' The plain alternative ends with two bare LFs before the next
                                ' inner delimiter.
                                strMailMessage &= SetEmoji(tmpMessage, 1) & vbLf & vbLf
                                strMailMessage &= "--" & Boundary2 & vbLf
                                strMailMessage &= "Content-Type: text/html;" & vbLf & "        charset=""UTF-8""" & vbLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbLf & vbLf
                                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                    ' The assembled HTML is SetEmoji mode 1 output ending in a
                                    ' bare LF.
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1), 1) & vbLf
                                Else
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & strMailBodyPart(1), 1) & vbLf
                                End If
                                ' The tail part ends with two bare LFs. The shared inner closing
                                ' delimiter written after all branches then uses CRLF.
                                strMailMessage &= SetEmoji(strMailBodyPart(2), 1) & vbLf & vbLf
                            ElseIf strToAddress.EndsWith("@willcom.com") Or strToAddress.EndsWith("@pdx.ne.jp") Or strToAddress.EndsWith(".pdx.ne.jp") Then
                                ' CharCode is not switched here, so the labels and quoted charsets
                                ' use the entry value.
                                If strSenderName.Length > 0 Then
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject is SetEmoji mode 0 output under the CharCodeUC
                                    ' label.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/mixed;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary2 & """" & vbCrLf & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary2 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=""" & CharCode & """" & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' The plain alternative is SetEmoji output in base64, followed by
                                ' an empty line.
                                strMailMessage &= SetEmoji(tmpMessage, 1) & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary2 & vbCrLf
                                strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=""" & CharCode & """" & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1), 1) & vbCrLf
                                Else
                                    strMailMessage &= SetEmoji(strMailBodyPart(0) & strMailBodyPart(1), 1) & vbCrLf
                                End If
                                ' The tail part is converted separately by SetEmoji, and the empty
                                ' line after it precedes the inner closing delimiter.
                                strMailMessage &= SetEmoji(strMailBodyPart(2), 1) & vbCrLf & vbCrLf
                            Else
                                ' メールアドレスにdocomo.ne.jpが含まれていない場合

                                If strSenderName.Length > 0 Then
                                    ' The generic HTML attachment branch leaves CharCode as it is
                                    ' on entry.
                                    strMailMessage &= "From: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "From: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                End If
                                If ReplyAddress = "" Then
                                Else
                                    strMailMessage &= "Reply-To: " & ReplyAddress & vbCrLf
                                End If
                                If strToName.Length > 0 And importFlag = -1 Then
                                    strMailMessage &= "To: =?" & CharCodeUC & "?B?" & GetBase64String(strToName) & "?=<" & strToAddress & ">" & vbCrLf
                                Else
                                    strMailMessage &= "To: " & strToAddress & vbCrLf
                                End If
                                If strCcAddress.Length = 0 Then
                                Else
                                    If strCcName.Length = 0 Then
                                        strMailMessage &= "Cc: " & strCcAddress & vbCrLf
                                    Else
                                        strMailMessage &= "Cc: =?" & CharCodeUC & "?B?" & GetBase64String(strCcName) & "?=<" & strCcAddress & ">" & vbCrLf
                                    End If
                                End If

                                If strMailSubject.Length = 0 Then
                                    strMailMessage &= "Subject: " & vbCrLf
                                Else
                                    ' The subject is SetEmoji mode 0 output with the CharCodeUC
                                    ' label.
                                    strMailMessage &= "Subject: =?" & CharCodeUC & "?B?" & SetEmoji(strMailSubject, 0) & "?=" & vbCrLf
                                End If
                                strMailMessage &= "Message-ID: <" & sMessageID & ">" & vbCrLf
                                strMailMessage &= "MIME-Version: 1.0" & vbCrLf
                                strMailMessage &= "Content-Type: multipart/mixed;" & vbCrLf & "        boundary=""" & Boundary1 & """" & vbCrLf
                                strMailMessage &= ImportanceHeader
                                If DNT Then
                                    If strSenderName.Length = 0 Then
                                        strMailMessage &= "Disposition-Notification-To: " & strFromAddress & "<" & strFromAddress & ">" & vbCrLf
                                    Else
                                        strMailMessage &= "Disposition-Notification-To: =?" & CharCodeUC & "?B?" & GetBase64String(strSenderName) & "?=<" & strFromAddress & ">" & vbCrLf
                                    End If
                                End If
                                strMailMessage &= strX_mailer & vbCrLf & vbCrLf
                                strMailMessage &= "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary1 & vbCrLf
                                strMailMessage &= "Content-Type: multipart/alternative;" & vbCrLf & "        boundary=""" & Boundary2 & """" & vbCrLf & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary2 & vbCrLf
                                strMailMessage &= "Content-Type: text/plain;" & vbCrLf & "        charset=""" & CharCode & """" & vbCrLf
                                strMailMessage &= "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                                ' The plain part is base64 SetEmoji output, while the HTML part
                                ' below uses CTEncoding.
                                strMailMessage &= SetEmoji(tmpMessage, 1) & vbCrLf & vbCrLf
                                strMailMessage &= "--" & Boundary2 & vbCrLf
                                strMailMessage &= "Content-Type: text/html;" & vbCrLf & "        charset=""" & CharCode & """" & vbCrLf
                                ' Same split as the HTML-only generic branch: plain part in
                                ' base64, HTML part in CTEncoding through UCtoCharaCode.
                                strMailMessage &= "Content-Transfer-Encoding: " & CTEncoding & vbCrLf & vbCrLf
                                If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                                    ' SetEmoji runs first and UCtoCharaCode converts its output
                                    ' before it is written under CTEncoding.
                                    strMailMessage &= UCtoCharaCode(SetEmoji(strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1), 1)) & vbCrLf
                                Else
                                    strMailMessage &= UCtoCharaCode(SetEmoji(strMailBodyPart(0) & strMailBodyPart(1), 1)) & vbCrLf
                                End If
                                ' The tail part goes through SetEmoji only, not UCtoCharaCode,
                                ' like the generic branch without attachments.
                                strMailMessage &= SetEmoji(strMailBodyPart(2), 1) & vbCrLf & vbCrLf
                            End If ' 絵文字処理
                        End If

                        ' The inner multipart/alternative is closed once here for all the branches
                        ' above; none of them writes this closing delimiter itself. The
                        ' attachments then follow as siblings in the outer multipart/mixed.
                        strMailMessage &= "--" & Boundary2 & "--" & vbCrLf & vbCrLf

                        ' 添付ファイルがある場合

                        For cnt = 0 To (intAttachFileFlag - 1)
                            ' The inner closing delimiter above ended with an extra CRLF, so an
                            ' empty line separates it from this outer delimiter.
                            strMailMessage &= "--" & Boundary1 & vbCrLf

                            ' The entries are appended exactly as stored, identical for every
                            ' recipient unless the caller changes strAttachMessage between calls.
                            strMailMessage &= strAttachMessage(cnt)
                        Next

                        ' The outer closing delimiter and the terminating dot line are written
                        ' together, ending the message.
                        strMailMessage &= "--" & Boundary1 & "--" & vbCrLf & "." & vbCrLf
                    End If
                End If

            Else ' UTF-8は別途処理
                ' 差込があったら変換
                If MailType = 0 Then
                    ' テキスト形式
                    ' 差込文字列があるときは変換する
                    If InsertFlag > 0 Then
                        ' With SslConnMode or blnOAuthConnect only body text is produced.
                        ' strMailMessage receives the body alone, with no headers, boundaries or
                        ' closing dot line, and the dot doubling used on the raw path is not
                        ' applied.
                        strMailBody = ReplaceString(strMailBodyOrg)
                    Else
                        ' On this path strMailBody itself is overwritten with the template,
                        ' without a DataChar copy, so its previous content is discarded.
                        strMailBody = strMailBodyOrg
                    End If ' 差込文字列があるときは変換する

                    ' 体裁を維持する場合  Regular Flag=0:定形、1:変換の結果が同じ
                    If CheckStatusQuo Then
                    Else
                        ' 定形処理
                        If ((InsertFlag = 0) And (RegularFlag = 0)) Then
                            ' RegularFlag and strRegularMailBody are shared between both paths, so
                            ' a body cached on one path is reused on the other.
                            strRegularMailBody = setNewLineCode(strMailBody)
                            ' The cache is converted from strMailBody, which at this point holds
                            ' the unmerged template.
                            RegularFlag = 1
                        ElseIf InsertFlag > 0 Then
                            strRegularMailBody = ""
                            ' With merge fields, the cache is dropped on every call here, just as
                            ' on the raw path.
                            RegularFlag = 0
                        End If ' 差込み処理があったら

                        ' モバイルタグを取り除く。携帯の場合は除く。
                        If CheckMobile Then
                            ' The result lands in cnt, but on this path cnt is not reused as a
                            ' loop counter afterwards.
                            cnt = checkMobileAddress(strToAddress) ' 携帯アドレスかどうかチェック
                            If cnt = 0 Then
                                If RegularFlag = 1 Then
                                    ' The cached body is used only for non-mobile recipients when
                                    ' InsertFlag is 0.
                                    strMailBody = strRegularMailBody ' 定形処理にする
                                Else
                                    ' The merged body is converted per recipient when no cached
                                    ' form applies.
                                    strMailBody = setNewLineCode(strMailBody) ' データ行毎にメール本文を変換
                                End If ' 定形処理なら
                            Else
                                ' The self-assignment leaves the merged body unchanged for mobile
                                ' recipients, without setNewLineCode.
                                strMailBody = strMailBody ' 携帯の場合はモバイルタグを取り除かない
                            End If
                        Else
                            If RegularFlag = 1 Then
                                ' Without CheckMobile every recipient gets the cached form when it
                                ' is available.
                                strMailBody = strRegularMailBody ' 定形処理にする
                            Else
                                ' Otherwise the body is converted freshly for this recipient.
                                strMailBody = setNewLineCode(strMailBody) ' データ行毎にメール本文を変換
                            End If ' 定形処理なら
                        End If
                    End If ' 体裁を維持する場合

                    ' Dot doubling is not applied here; strMailBody is used exactly as the steps
                    ' above left it.
                    If ecnt = 0 Then ' 絵文字処理
                        ' Here strMailMessage is only the text body, with the member number and
                        ' the user block in front.
                        strMailMessage = Mdummy & Mbody2 & strMailBody
                    Else ' 絵文字処理
                        ' With ecnt set, the caller receives SetEmoji mode 1 output instead of the
                        ' raw joined text.
                        strMailMessage = SetEmoji(Mdummy & Mbody2 & strMailBody, 1)
                    End If ' 絵文字処理
                Else ' テキスト形式
                    ' The middle HTML part is merged the same way as on the raw path; parts 0 and
                    ' 2 are used as stored.
                    strMailBodyPart(1) = ""

                    '差込の場合
                    If InsertFlag > 0 Then
                        ' The merge reads the template strMailBodyPartOrg(1), so earlier
                        ' recipients' values never carry over.
                        strMailBodyPart(1) = ReplaceString(strMailBodyPartOrg(1))
                    Else
                        ' Without merge fields the stored middle part is copied unchanged.
                        strMailBodyPart(1) = strMailBodyPartOrg(1)
                    End If ' 差込の場合

                    ' Same HTML assembly rule as on the raw path.
                    If sendMemberFlag = -1 Or importFlag = -1 Or InsertFlag > 0 Then
                        ' The member line and the user block follow part 0, the same placement the
                        ' raw path uses.
                        strMailMessage = strMailBodyPart(0) & Mdummy & Mbody2 & strMailBodyPart(1)
                    Else
                        ' Mdummy and Mbody2 are both empty when this branch runs, so leaving them
                        ' out changes nothing.
                        strMailMessage = strMailBodyPart(0) & strMailBodyPart(1)
                    End If
                    ' 絵文字処理
                    If ecnt = 0 Then
                        ' ReplaceString runs here whether or not InsertFlag is set. tmpMessage may
                        ' already have been merged once above.
                        strTextMailMessage = ReplaceString(tmpMessage)
                        ' The tail part is appended without SetEmoji or UCtoCharaCode, completing
                        ' the HTML handed back in strMailMessage.
                        strMailMessage = strMailMessage & strMailBodyPart(2)
                    Else ' 絵文字処理
                        ' SetEmoji_Text runs before ReplaceString, so merged recipient values are
                        ' not passed through SetEmoji_Text.
                        strTextMailMessage = ReplaceString(SetEmoji_Text(tmpMessage))
                        ' strMailBodyPart(2) is appended before SetEmoji here, so it is converted
                        ' together with the rest.
                        strMailMessage = SetEmoji(strMailMessage & strMailBodyPart(2), 1)
                    End If ' 絵文字処理

                End If ' テキスト形式

            End If

        Catch ex As Exception
            ' The error is shown in two message boxes and then rethrown, so sendMail ends the run
            ' with 300 instead of sending the part of the message built before the failure.
            MessageBox.Show(ex.ToString)
            ' The second message box shows a fixed error text under the caption _AssemblyName with
            ' an error icon, after the first one has shown the full exception text.
            MessageBox.Show("送信するメールデータを生成する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A bare Throw rethrows the same exception object with its original stack trace, so
            ' the caller sees where inside this method the failure happened.
            Throw
        End Try
    End Sub

End Module
