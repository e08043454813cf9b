' Runs one scheduled mail job from the reservation table and reports how it ended as a status
' string. RsvSendBeginning switches the main form to its sending view and loads the account
' settings and mail text named by the reservation row. It then sets priority headers and the DNT
' flag in shared module state, calls sendMail, and maps the result and the row's mode to "終了",
' "予約", "未送信" or "異常終了". myEncode builds an RFC 2047 B-encoded word.
Imports System.Data.OleDb
Imports ADOX
Imports System.Net.Mime
Imports System.Data.SqlClient
Imports System.Text
Imports MailKit.Net.Smtp
Imports MailKit
Imports MimeKit
Imports MailKit.Net.Imap

Partial Module Module1

    '------------------------------------------------------------------------------------------------
    'Module    : メールの予約処理実行
    'Parameters: i                                  i：開始添字　※dtSetRsv.Tables("rsvTimeTable").Rows(i)に対応
    'Returns   : = ""     　　　　　　　　　　　　 処理終了　"終了":通常、"予約"：定期
    'Remarks   :

    Public Function RsvSendBeginning(ByRef i As Short) As String

        Dim resSendMailH As Short
        Dim resSendMailT As Short

        ' Priority state is reset first so values from an earlier job do not carry over; the
        ' Select below sets them again only when the text loaded with result 0.
        RegularFlag = 0
        ImportanceHeader = ""
        strPriorityValue = "Normal"

        Try

            With FBase

                .DataGridView1.Visible = False
                .SendMailList.Visible = True

                .DataGridView1.EndEdit()
                .SearchColumn.Visible = False
                .SearchKey.Visible = False
                .SearchColumn2.Visible = False
                .SearchKey2.Visible = False
                .SearchJoin.Visible = False
                .SearchButton.Visible = False
                .ShowAllButton.Visible = False
                Dim fbSize As Size = FBase.ClientSize           ' Client area size.

                .InformationLabel.Visible = True
                .InformationLabel.Location = New Point(380, 60)

                .InformationLabel.Size = New Size(fbSize.Width - 350, 20)

                .ProgressBar1.Visible = True
            End With

            ' Row i supplies every job setting used below; an out-of-range i throws into the Catch
            ' and gives "異常終了".
            Dim rowD As DataRow = dtSetRsv.Tables("rsvTimeTable").Rows(i)

            resSendMailH = getAccountTableName(rowD.Item("rsvSetupName")) '設定テーブルのリード
            ' Any nonzero result from reading the account settings ends the job before anything is
            ' sent.
            If resSendMailH <> 0 Then
                Return "異常終了"
            End If

            ' strWFlag picks the recipient filter: empty means no filter and is stored as 0, 1
            ' builds it with MakeMasterWhere, and 2 uses strWString as given. Any other value
            ' leaves MasterWhere unchanged.
            If String.IsNullOrEmpty(strWFlag) Then
                strWFlag = 0
                MasterWhere = ""
            Else
                If strWFlag = 1 Then
                    MasterWhere = MakeMasterWhere()
                ElseIf strWFlag = 2 Then
                    MasterWhere = strWString
                End If
            End If

            ' rsvMailClass 0 loads a saved text by name; any other value uses the fixed subject
            ' and body and clears the three attachment slots, and resSendMailT keeps its default
            ' 0, so sending proceeds.
            If dtSetRsv.Tables("rsvTimeTable").Rows(i).Item("rsvMailClass") = 0 Then
                resSendMailT = getMailText(dtSetRsv.Tables("rsvTimeTable").Rows(i).Item("rsvMailName"))       '文面のセット
            Else
                strMailSubject = strFixedSubject
                strMailSubjectORG = strFixedSubject
                strMailBody = strFixedBody
                strMailBodyOrg = strFixedBody
                intAttachFileFlag = 0
                strAttachFile(0) = ""
                strAttachFile(1) = ""
                strAttachFile(2) = ""
            End If

            If resSendMailT = 0 Then
                ' 高 gives High with X-Priority 1, and 低 gives Low with X-Priority 5; 標準 or any
                ' other label gives Normal with no extra headers.
                Select Case CStr(dtSetRsv.Tables("rsvTimeTable").Rows(i).Item("rsvImportance"))
                    Case "標準"
                        strPriorityValue = "Normal"
                        ImportanceHeader = ""
                    Case "高"
                        strPriorityValue = "High"
                        ImportanceHeader = "X-Priority: 1" & vbCrLf &
                                           "X-MSMail-Priority: High" & vbCrLf &
                                           "Importance: High" & vbCrLf
                    Case "低"
                        strPriorityValue = "Low"
                        ImportanceHeader = "X-Priority: 5" & vbCrLf &
                                           "X-MSMail-Priority: Low" & vbCrLf &
                                           "Importance: Low" & vbCrLf
                    Case Else
                        strPriorityValue = "Normal"
                        ImportanceHeader = ""
                End Select

                If dtSetRsv.Tables("rsvTimeTable").Rows(i).Item("rsvDNT") = 0 Then
                    DNT = False
                Else
                    DNT = True
                End If
                RegularFlag = 0
                resSendMailT = sendMail()                     'メールの送信
            ElseIf resSendMailT = -2 Then
                ' A -2 from getMailText opens FConnectRule instead of sending, and the job then
                ' ends as "異常終了".
                FConnectRule.Show()
            End If

            With FBase
                ' The summary is written even when nothing was sent, so it then shows whatever the
                ' shared time and count values already hold.
                .InformationLabel.Text = "送信開始時間: " & String.Format("{0:HH:mm:ss}", startTime) & "  送信終了時刻: " & String.Format("{0:HH:mm:ss}", endTime) _
                    & "  / 正常送信数: " & rtnOK & "  異常送信数: " & rtnERR

            End With

            ' Mode 通常 finishes the job, while リピート returns "予約" so the job is kept; with result
            ' 290 (not sent) a repeating job is still kept.
            If resSendMailT = 0 Then
                Select Case dtSetRsv.Tables("rsvTimeTable").Rows(i).Item("rsvMode")
                    Case "通常"
                        Return "終了"
                    Case "リピート"
                        Return "予約"
                    Case Else
                        Return "異常終了"
                End Select
            ElseIf resSendMailT = 290 Then
                Select Case dtSetRsv.Tables("rsvTimeTable").Rows(i).Item("rsvMode")
                    Case "通常"
                        Return "未送信"
                    Case "リピート"
                        Return "予約"
                    Case Else
                        Return "未送信"
                End Select
            Else
                Return "異常終了"
            End If

        Catch ex As Exception
            Return "異常終了"
        End Try

    End Function

    ''' <summary>
    ''' Gives text such as =?utf-8?B?...?=, using the encoding's BodyName and single-line base64 of
    ''' its bytes.
    ''' </summary>
    Private Function myEncode(ByVal str As String, ByVal enc As Encoding) As String
        Dim base64 As String = Convert.ToBase64String(enc.GetBytes(str), Base64FormattingOptions.None)
        Return String.Format("=?{0}?B?{1}?=", enc.BodyName, base64)
    End Function

End Module
