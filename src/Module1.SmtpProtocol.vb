' Client side of an SMTP conversation: it sends commands over the module's plain stream or a
' caller-supplied SslStream, reads back whole server replies (including multi-line ones), and runs
' AUTH PLAIN, LOGIN or CRAM-MD5 as chosen by AuthSystem. On the plain path, Authenticate
' alternates SendData and ReceiveData and then tests the reply code left in the shared _recMsg.
' AuthenticateSSL follows the same steps through ReadMessage on the SslStream. Plain-stream text
' is encoded with CodePage, and credentials are Base64-encoded in the encoding picked from
' CharCode. The stream must already be connected, and for TLS authenticated, before any exchange
' method runs.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.Win32

Imports System.ComponentModel.Design

Partial Module Module1

    ''' <summary>
    ''' Returns 1 when TargetID exactly equals some entry of BadRecord and 0 otherwise. The scan is
    ''' linear and stops at the first match, so duplicate entries make no difference.
    ''' </summary>
    Public Function BadRecordCheck(TargetID As String) As Short
        Dim ReturnV As Short
        Dim Loopi As Integer
        Dim CheckID As String

        Try
            ReturnV = 0

            ' UBound means every slot from index 0 through the last is checked.
            For Loopi = 0 To UBound(BadRecord)
                CheckID = BadRecord(Loopi)
                If CheckID = TargetID Then
                    ReturnV = 1
                    Exit For
                End If
            Next

            BadRecordCheck = ReturnV
        Catch oExcept As System.Exception

        End Try
    End Function

    ''' <summary>
    ''' Reads from _stream until one complete SMTP reply has arrived or the peer closes, then stores
    ''' the decoded text in _recMsg for the caller to test.
    ''' </summary>
    Public Function ReceiveData() As Short
        Dim ReturnV As Short
        Dim Sjis As Encoding = Encoding.GetEncoding(CodePage)

        Dim Buffer() As Byte
        Dim NumRead As Integer
        Dim Result As String = ""

        ' New Byte(1024) allocates 1025 bytes, since VB array bounds are inclusive; replies longer
        ' than that take several reads.
        Buffer = New Byte(1024) {}
        Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream()

        ' 通信中複数回受信し、最終行を受信したら終了
        Do
            ' サーバから送られてきたデータを受信
            NumRead = _stream.Read(Buffer, 0, Buffer.Length)
            ' A zero-byte read means the connection closed, so whatever has accumulated is kept as
            ' the reply.
            If NumRead = 0 Then Exit Do
            ms.Write(Buffer, 0, NumRead)
            ' The whole accumulated buffer is decoded again on each pass, so a multi-byte
            ' character split across two reads is decoded correctly once both halves are present.
            Result = Sjis.GetString(ms.ToArray())
        Loop While _
        Not Result.EndsWith(vbNewLine) OrElse
        Regex.IsMatch(Result, "(?:^|\n)\d+-[^\r\n]*\r\n$")

        ms.Close()

        _recMsg = Result

    End Function

    ''' <summary>
    ''' Signature of a RemoteCertificateValidationCallback. The certificate is accepted only when
    ''' there are no policy errors at all, and the result is also logged to the console.
    ''' </summary>
    Public Function ValidateServerCertificate(sender As Object, certificate As X509Certificate, chain As X509Chain, sslPolicyErrors As SslPolicyErrors) As System.Boolean
        Console.WriteLine("sslPolicyErrors: {0}", sslPolicyErrors)
        ' The chain is dumped only when chain errors are the sole flag. A combined value, such as
        ' chain errors plus a name mismatch, fails this equality and only the summary line above
        ' is printed.
        If sslPolicyErrors = SslPolicyErrors.RemoteCertificateChainErrors Then
            Dim chainElements As X509ChainElementEnumerator = chain.ChainElements.GetEnumerator()
            While chainElements.MoveNext
                Dim chainElement As X509ChainElement = chainElements.Current
                Console.WriteLine("発行先: {0}", chainElement.Certificate.Subject)
                Console.WriteLine("発行者: {0}", chainElement.Certificate.Issuer)
                Console.WriteLine("有効期間: {0} から {1}", chainElement.Certificate.GetEffectiveDateString(), chainElement.Certificate.GetExpirationDateString())

                For i As Integer = 0 To chainElement.ChainElementStatus.Length - 1
                    Console.WriteLine("Status: {0}", chainElement.ChainElementStatus(i).Status)
                    Console.WriteLine("StatusInformation: {0}", chainElement.ChainElementStatus(i).StatusInformation)
                Next
            End While
        End If
        Return (sslPolicyErrors = SslPolicyErrors.None)
    End Function

    ''' <summary>
    ''' Runs the SASL exchange chosen by AuthSystem over the plain stream and returns 0 on success.
    ''' Failures return 211 for PLAIN, 221, 222 or 223 for the three LOGIN steps, 231 when CRAM-MD5
    ''' is not offered, and 240 for any exception, which includes a rejected CRAM-MD5 response.
    ''' AuthSystem 4 or any other value sends nothing and returns 0.
    ''' </summary>
    Public Function Authenticate() As Short
        Dim ReturnV As Short

        Dim CramMD5Str As String

        Dim Loopi As Integer

        Try
            ReturnV = 0

            If AuthSystem = 1 Then
                Dim strPass As String
                ' AUTH PLAIN payload: authorization identity, NUL, login name, NUL, password. Here
                ' the account serves as both identities.
                strPass = strSmtpAccount & vbNullChar & strSmtpAccount & vbNullChar & strSmtpPassword

                SendData("AUTH PLAIN " & GetBase64String(strPass) & vbNewLine)
                ReceiveData()
                ' 235 is SMTP's authentication-succeeded code; 334 is the server asking for the
                ' next piece of data.
                If _recMsg.StartsWith("235") = False Then
                    ReturnV = 211
                    Exit Try
                End If
            ElseIf AuthSystem = 2 Then
                SendData("AUTH LOGIN" & vbNewLine)
                ReceiveData()
                If _recMsg.StartsWith("334") = False Then
                    ReturnV = 221
                    Exit Try
                End If

                SendData(GetBase64String(strSmtpAccount) & vbNewLine)
                ReceiveData()
                If _recMsg.StartsWith("334") = False Then
                    ReturnV = 222
                    Exit Try
                End If

                SendData(GetBase64String(strSmtpPassword) & vbNewLine)
                ReceiveData()
                If _recMsg.StartsWith("235") = False Then
                    ReturnV = 223
                    Exit Try
                End If

            ElseIf AuthSystem = 3 Then
                Dim CramStr As String
                SendData("AUTH CRAM-MD5" & vbNewLine)
                ReceiveData()
                If _recMsg.StartsWith("334") = False Then
                    ReturnV = 231
                    Exit Try
                End If

                ' チャレンジをBase64デコード
                Dim bytChallenge As Byte()
                Dim strChallenge As String
                ' Takes the text after the four characters "334 " up to the first CRLF. For
                ' example, if CR sits at position 20, Mid starts at 5 and takes 15 characters,
                ' covering positions 5 to 19.
                CramStr = Mid(_recMsg, 5, InStr(_recMsg, vbNewLine) - 5)
                bytChallenge = Convert.FromBase64String(CramStr)
                ' The decoded challenge is turned into a string with code page 932. CramMD5 then
                ' feeds each character's code back in as a byte.
                strChallenge = System.Text.Encoding.GetEncoding(932).GetString(bytChallenge)

                ' Challenge
                SendData(CramMD5(strSmtpPassword, strChallenge, strSmtpAccount) & vbNewLine)
                ReceiveData()
                If _recMsg.StartsWith("235") = False Then
                    ' Throwing routes a rejected response to the catch block, so this step reports
                    ' 240 rather than a dedicated code.
                    Throw New System.ApplicationException(_recMsg)
                End If

            ElseIf AuthSystem = 4 Then
            End If

        Catch oExcept As Exception
            ReturnV = 240
        End Try

        Authenticate = ReturnV

    End Function


    ''' <summary>
    ''' Reads in chunks of at most 2049 bytes until one complete server reply has arrived or the
    ''' peer closes the connection.
    ''' </summary>
    Public Function ReadMessage(sslStream As SslStream) As String
        ' New Byte(2048) gives 2049 bytes because the upper bound is inclusive.
        Dim messageData As Byte() = New Byte(2048) {}
        Dim builder As StringBuilder = New StringBuilder()
        Dim numBytes As Integer = (-1)

        ' Use Decoder class to convert from bytes to UTF8
        ' in case a character spans two buffers.
        Dim decoder As Decoder = Encoding.UTF8.GetDecoder()
        Do
            ' Read the  message sent by the server.
            numBytes = sslStream.Read(messageData, 0, messageData.Length)
            If numBytes = 0 Then Exit Do
            ' GetCharCount may return fewer characters than bytes read. It can even return zero
            ' when a multi-byte sequence is incomplete, and the decoder holds those bytes until
            ' the next read.
            Dim chars As Char() = New Char(decoder.GetCharCount(messageData, 0, numBytes) - 1) {}
            decoder.GetChars(messageData, 0, numBytes, chars, 0)
            builder.Append(chars)
        Loop While _
        Not builder.ToString().EndsWith(vbNewLine) OrElse
        Regex.IsMatch(builder.ToString(), "(?:^|\n)\d+-[^\r\n]*\r\n$")

        Console.WriteLine(builder)
        Return builder.ToString()
    End Function

    ''' <summary>
    ''' Same exchange and return codes as Authenticate, but each command is written to the given
    ''' SslStream and each reply is read through ReadMessage into _recMsg. Commands are encoded as
    ''' UTF-8, which matches plain ASCII for the command words and Base64 text.
    ''' </summary>
    Public Function AuthenticateSSL(_sslStream As System.Net.Security.SslStream) As Short
        Dim ReturnV As Short

        Dim CramMD5Str As String

        Dim Loopi As Integer

        Try
            ReturnV = 0

            If AuthSystem = 1 Then
                Dim strPass As String
                strPass = strSmtpAccount & vbNullChar & strSmtpAccount & vbNullChar & strSmtpPassword

                Dim messageB As Byte() = Encoding.UTF8.GetBytes("AUTH PLAIN " & GetBase64String(strPass) & vbNewLine)
                _sslStream.Write(messageB)
                ' Flush pushes the command out before the blocking read waits for the reply.
                _sslStream.Flush()
                _recMsg = ReadMessage(_sslStream)
                If _recMsg.StartsWith("235") = False Then
                    ReturnV = 211
                    Exit Try
                End If
            ElseIf AuthSystem = 2 Then
                Dim messageB As Byte() = Encoding.UTF8.GetBytes("AUTH LOGIN" & vbNewLine)
                _sslStream.Write(messageB)
                _sslStream.Flush()
                _recMsg = ReadMessage(_sslStream)
                If _recMsg.StartsWith("334") = False Then
                    ReturnV = 221
                    Exit Try
                End If

                messageB = Encoding.UTF8.GetBytes(GetBase64String(strSmtpAccount) & vbNewLine)
                _sslStream.Write(messageB)
                _sslStream.Flush()
                _recMsg = ReadMessage(_sslStream)
                If _recMsg.StartsWith("334") = False Then
                    ReturnV = 222
                    Exit Try
                End If

                messageB = Encoding.UTF8.GetBytes(GetBase64String(strSmtpPassword) & vbNewLine)
                _sslStream.Write(messageB)
                _sslStream.Flush()
                _recMsg = ReadMessage(_sslStream)
                If _recMsg.StartsWith("235") = False Then
                    ReturnV = 223
                    Exit Try
                End If

            ElseIf AuthSystem = 3 Then
                Dim CramStr As String
                Dim messageB As Byte() = Encoding.UTF8.GetBytes("AUTH CRAM-MD5" & vbNewLine)
                _sslStream.Write(messageB)
                _sslStream.Flush()
                _recMsg = ReadMessage(_sslStream)
                If _recMsg.StartsWith("334") = False Then
                    ReturnV = 231
                    Exit Try
                End If

                ' チャレンジをBase64デコード
                Dim bytChallenge As Byte()
                Dim strChallenge As String
                ' Same extraction of the challenge text after "334 " as on the plain path.
                CramStr = Mid(_recMsg, 5, InStr(_recMsg, vbNewLine) - 5)
                bytChallenge = Convert.FromBase64String(CramStr)
                strChallenge = System.Text.Encoding.GetEncoding(932).GetString(bytChallenge)

                ' Challenge
                messageB = Encoding.UTF8.GetBytes(CramMD5(strSmtpPassword, strChallenge, strSmtpAccount) & vbNewLine)
                _sslStream.Write(messageB)
                _sslStream.Flush()
                _recMsg = ReadMessage(_sslStream)
                If _recMsg.StartsWith("235") = False Then
                    Throw New System.ApplicationException(_recMsg)
                End If

            ElseIf AuthSystem = 4 Then
            End If

        Catch oExcept As Exception
            ReturnV = 240
        End Try

        AuthenticateSSL = ReturnV

    End Function

    ''' <summary>
    ''' Encodes str with the module's CodePage and writes the bytes to _stream. Callers include the
    ''' CRLF themselves, and nothing is flushed here.
    ''' </summary>
    Public Function SendData(ByVal str As String) As Short

        Dim ReturnV As Short

        Dim Sjis As Encoding = Encoding.GetEncoding(CodePage)

        Dim bytes() As Byte = Sjis.GetBytes(str)

        _stream.Write(bytes, 0, bytes.Length)

    End Function

    ''' <summary>
    ''' Builds a CRAM-MD5 response as HMAC-MD5 over challenge strC keyed by password strP. The
    ''' result is Base64 of "account space 32-hex-digit digest", encoded with CodePage.
    ''' </summary>
    Public Function CramMD5(strP As String, strC As String, strA As String) As String
        Dim BufB(63) As Byte
        Dim BufP(63) As Byte
        ' Sized for a 64-byte inner pad plus one byte per challenge character. A 30-character
        ' challenge gives 94 bytes.
        Dim BufC(62 + Len(strC) + 1) As Byte
        Dim BufO(63) As Byte

        Dim Loopi As Integer

        Dim CryptoL As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim Hash1 As Byte()
        Dim Hash2 As Byte()
        Dim Hash3 As Byte()

        ' Keys longer than the 64-byte block are first hashed to 16 bytes, as HMAC requires.
        ' Shorter keys are copied as-is and the rest is left zero-padded.
        If Len(strP) > 64 Then
            Dim StrByte As Byte()
            StrByte = System.Text.Encoding.Default.GetBytes(strP)
            Dim bytCramPass() As Byte = CryptoL.ComputeHash(StrByte)
            For Loopi = 0 To 15
                BufB(Loopi) = bytCramPass(Loopi)
                BufP(Loopi) = BufB(Loopi)
            Next
        Else
            For Loopi = 1 To Len(strP)
                BufB(Loopi - 1) = Asc(Mid(strP, Loopi, 1))
                BufP(Loopi - 1) = BufB(Loopi - 1)
            Next
        End If

        ' Applies the HMAC inner pad 0x36 and outer pad 0x5C to all 64 key bytes. Because the
        ' targets start at zero, the concatenated text "0" plus the XOR value converts back to
        ' that value alone under Option Strict Off.
        For Loopi = 0 To 63
            BufC(Loopi) = BufC(Loopi) & (BufB(Loopi) Xor &H36)
            BufO(Loopi) = BufO(Loopi) & (BufP(Loopi) Xor &H5C)
        Next

        For Loopi = 0 To Len(strC) - 1
            BufC(64 + Loopi) = Asc(Mid(strC, Loopi + 1, 1)) And &HFF
        Next

        ' Inner hash over inner pad and challenge. The buffer is then reused at 80 bytes for the
        ' outer pad plus the 16-byte inner hash.
        Hash1 = CryptoL.ComputeHash(BufC)
        ReDim BufC(79)

        For Loopi = 0 To 63
            BufC(Loopi) = BufO(Loopi)
        Next
        For Loopi = 0 To 15
            BufC(64 + Loopi) = Hash1(Loopi)
        Next

        Hash2 = CryptoL.ComputeHash(BufC)

        Dim sb As New System.Text.StringBuilder()
        For Each b As Byte In Hash2
            ' Lowercase two-digit hex per byte gives the 32-character digest that CRAM-MD5
            ' expects.
            sb.Append(b.ToString("x2"))
        Next

        Dim DigestResponse As String
        DigestResponse = strA & " " & sb.ToString()


        Dim Sjis As Encoding = Encoding.GetEncoding(CodePage)

        CramMD5 = System.Convert.ToBase64String(Sjis.GetBytes(DigestResponse))

    End Function

    ''' <summary>
    ''' Maps a MIME charset name to a Windows code page; unrecognised names fall back to
    ''' MAIL_CODE_PAGE. Select Case takes the first matching case, so MAIL_CHARACTER_CODE wins if it
    ''' equals a later name. This table has no "shift-jis" entry, so that name also takes the
    ''' fallback.
    ''' </summary>
    Public Function GetCodePage(CharText As String) As Integer
        Dim ReturnV As Integer

        Select Case CharText
            Case MAIL_CHARACTER_CODE
                ReturnV = MAIL_CODE_PAGE

            Case "utf-8"
                ReturnV = 65001

            Case "utf-7"
                ReturnV = 65000

            Case "euc-jp"
                ReturnV = 51932

            Case "iso-8859-1"
                ReturnV = 28591

            Case "windows-1252"
                ReturnV = 1252

            Case "iso-8859-2"
                ReturnV = 28592

            Case "windows-1250"
                ReturnV = 1250

            Case "gb2312"
                ReturnV = 936

            Case "big5"
                ReturnV = 950

            Case "hz-gb-2312"
                ReturnV = 52936

            Case "ks_c_5601-1987"
                ReturnV = 949

            Case "euc-kr"
                ReturnV = 51949

            Case "windows-874"
                ReturnV = 874

            Case "windows-1258"
                ReturnV = 1258

            Case "iso-8859-15"
                ReturnV = 28605

            Case "us-ascii"
                ReturnV = 20127

            Case "iso-8859-5"
                ReturnV = 28595

            Case "koi8-u"
                ReturnV = 21866

            Case "windows-1251"
                ReturnV = 1251

            Case "iso-8859-7"
                ReturnV = 28597

            Case "windows-1253"
                ReturnV = 1253

            Case "iso-8859-9"
                ReturnV = 28599

            Case "windows-1254"
                ReturnV = 1254

            Case "windows-1255"
                ReturnV = 1255

            Case "windows-1256"
                ReturnV = 1256

            Case "iso-8859-4"
                ReturnV = 28594

            Case "windows-1257"
                ReturnV = 1257

            Case "iso-8859-13"
                ReturnV = 28603

            Case Else
                ReturnV = MAIL_CODE_PAGE
        End Select
        Return ReturnV
    End Function

    ''' <summary>
    ''' Base64-encodes str using the encoding named by the module-level CharCode, not a parameter,
    ''' with the same names and fallback as GetCodePage plus "shift-jis".
    ''' </summary>
    Public Function GetBase64String(str As String) As String

        Dim Sjis As Encoding

        Select Case CharCode
            Case MAIL_CHARACTER_CODE
                Sjis = Encoding.GetEncoding(MAIL_CODE_PAGE)

            Case "utf-8"
                Sjis = Encoding.GetEncoding(65001)

            Case "utf-7"
                Sjis = Encoding.GetEncoding(65000)

            Case "euc-jp"
                Sjis = Encoding.GetEncoding(51932)

            Case "shift-jis"
                ' Code page 932 is Shift_JIS regardless of the system default ANSI code page.
                Sjis = Encoding.GetEncoding(932)

            Case "iso-8859-1"
                Sjis = Encoding.GetEncoding(28591)

            Case "windows-1252"
                Sjis = Encoding.GetEncoding(1252)

            Case "iso-8859-2"
                Sjis = Encoding.GetEncoding(28592)

            Case "windows-1250"
                Sjis = Encoding.GetEncoding(1250)

            Case "gb2312"
                Sjis = Encoding.GetEncoding(936)

            Case "big5"
                Sjis = Encoding.GetEncoding(950)

            Case "hz-gb-2312"
                Sjis = Encoding.GetEncoding(52936)

            Case "ks_c_5601-1987"
                Sjis = Encoding.GetEncoding(949)

            Case "euc-kr"
                Sjis = Encoding.GetEncoding(51949)

            Case "windows-874"
                Sjis = Encoding.GetEncoding(874)

            Case "windows-1258"
                Sjis = Encoding.GetEncoding(1258)

            Case "iso-8859-15"
                Sjis = Encoding.GetEncoding(28605)

            Case "us-ascii"
                Sjis = Encoding.GetEncoding(20127)

            Case "iso-8859-5"
                Sjis = Encoding.GetEncoding(28595)

            Case "koi8-u"
                Sjis = Encoding.GetEncoding(21866)

            Case "windows-1251"
                Sjis = Encoding.GetEncoding(1251)

            Case "iso-8859-7"
                Sjis = Encoding.GetEncoding(28597)

            Case "windows-1253"
                Sjis = Encoding.GetEncoding(1253)

            Case "iso-8859-9"
                Sjis = Encoding.GetEncoding(28599)

            Case "windows-1254"
                Sjis = Encoding.GetEncoding(1254)

            Case "windows-1255"
                Sjis = Encoding.GetEncoding(1255)

            Case "windows-1256"
                Sjis = Encoding.GetEncoding(1256)

            Case "iso-8859-4"
                Sjis = Encoding.GetEncoding(28594)

            Case "windows-1257"
                Sjis = Encoding.GetEncoding(1257)

            Case "iso-8859-13"
                Sjis = Encoding.GetEncoding(28603)

            Case Else
                Sjis = Encoding.GetEncoding(MAIL_CODE_PAGE)
        End Select

        Dim bytes() As Byte = Sjis.GetBytes(str)

        ' No line breaks are inserted, so the result can sit on a single AUTH command line.
        GetBase64String = System.Convert.ToBase64String(bytes, System.Base64FormattingOptions.None)

    End Function

    ''' <summary>
    ''' Round-trips str through the MAIL_CODE_PAGE encoding and returns a .NET string again.
    ''' Characters that code page cannot represent come back as the encoding's replacement
    ''' character.
    ''' </summary>
    Public Function UCtoESCJIS(str As String) As String

        Dim RFC3190 As Encoding = Encoding.GetEncoding(MAIL_CODE_PAGE)
        Dim bytes() As Byte = RFC3190.GetBytes(str)

        UCtoESCJIS = RFC3190.GetString(bytes)

    End Function


End Module
