' Previews, one recipient at a time, the mail built from the rows of a database query. On load the
' form runs the query from MakeSqlString through ODBC or OLE DB, caches the rows in dtSet and
' shows row 0. getPreviewData reads row rPos, takes the address, name and mapped fields, and calls
' setSendMessagePre. It then shows strMailSubject and strMailMessage as that call leaves them. The
' toolbar buttons move rPos within 0 to rCount - 1 and call SendBeginningPre with the ORG subject
' and message before each re-render.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Common
Friend Class FMailPreView
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Holds a single table, "PreviewData", filled once on load. rPos is the zero-based index of
	''' the shown row and rCount is the table's row count.
	''' </summary>
	Dim dtSet As New DataSet("PreviewData")
	Dim rPos, rCount As Long
	
	Private Sub FMailPreView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Try
			' If the load failed before Fill, the table does not exist and the lookup returns
			' Nothing, so Clear throws; the empty Catch swallows that.
			dtSet.Tables("PreviewData").Clear()
		Catch ex As Exception
		End Try
    End Sub

    Private Sub FMailPreView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Size = New Size(800, 600)
        Dim da As DbDataAdapter
        Dim sqlStr As String

        Dim cnIcomp As DbConnection = Nothing
        Try
            ' Open the Connection to the database.
            strCnString = setConnectionString()

            '送信先データ
            sqlStr = MakeSqlString(intSendMode)
            ' Flag values 40 and 50 select the ODBC provider and any other value selects OLE DB.
            ' Both are held as the base DbConnection and DbDataAdapter types, so the code after
            ' the branch is shared.
            If dbFileTypeFlag = 40 Or dbFileTypeFlag = 50 Then
                cnIcomp = New System.Data.Odbc.OdbcConnection(strCnString)
                da = New System.Data.Odbc.OdbcDataAdapter(sqlStr, cnIcomp)
            Else
                cnIcomp = New System.Data.OleDb.OleDbConnection(strCnString)
                da = New System.Data.OleDb.OleDbDataAdapter(sqlStr, cnIcomp)
            End If
            cnIcomp.Open()
            da.Fill(dtSet, "PreviewData")

            rCount = dtSet.Tables("PreviewData").Rows.Count
            If rCount = 0 Then
                MessageBox.Show("プレビューするデータがありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Try
            Else
                rPos = 0
                getPreviewData()
            End If

        Catch ex As Exception
            MessageBox.Show("プレビューデータ読み込みの際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        Finally
            ' Runs whether or not Fill succeeded. The DataSet keeps its rows after the close, so
            ' navigating never reopens the database.
            If cnIcomp IsNot Nothing Then cnIcomp.Close()
        End Try

    End Sub
	
	'''''プレビュー用の印刷指定データ表示ここから'''''
	
	
	Private Sub getPreviewData()
		Dim rowA As DataRow
		Dim strCompany, strDepartment, strTitle, strEmail, strName As String
		Dim arrMax As Short
		
		
		' Cleared before each render, so a failed row does not leave the previous recipient's body
		' in place.
		strMailMessage = ""
		strEmail = ""
		strName = ""
		strCompany = ""
		strDepartment = ""
		strTitle = ""
		arrMax = 0
		
		' arrMax is the last index filled, so flags 1 to 4 fill 5, 10, 15 or 20 insert fields.
		' Flag 0, or any other value, leaves arrMax at 0 and the loop is skipped.
		Select Case InsertFlag
			Case 0
				arrMax = 0
			Case 1
				arrMax = 4
			Case 2
				arrMax = 9
			Case 3
				arrMax = 14
            Case 4
                arrMax = 19
		End Select
		
		Try
			
			rowA = dtSet.Tables("PreviewData").Rows(CInt(rPos))
			
			
			strEmail = rowA("Email")
			If InStr(rowA("Email"), vbLf) > 0 Then
				strEmail = Mid(rowA("Email"), 1, InStr(rowA("Email"), vbLf) - 1)
			Else
				strEmail = rowA("Email")
			End If
			If InStr(strEmail, vbCr) > 0 Then
				strEmail = Mid(strEmail, 1, InStr(strEmail, vbCr) - 1)
			End If
			strToAddress = strEmail
			
			If IsDbNull(rowA("AName")) Then
				strName = ""
			Else
                strName = rowA("AName")
			End If
            strToName = strName

            ' The company, department and title columns are read only when their ref mapping is
            ' non-empty. A DBNull value becomes "".
            If refCompany.Length = 0 Then
                strCompany = ""
            Else
                If IsDbNull(rowA("company")) Then
                    strCompany = ""
                Else
                    strCompany = rowA("company")
                End If
            End If

            If refDepartment.Length = 0 Then
                strDepartment = ""
            Else
                If IsDbNull(rowA("department")) Then
                    strDepartment = ""
                Else
                    strDepartment = rowA("department")
                End If
            End If

            If refTitle.Length = 0 Then
                strTitle = ""
            Else
                If IsDbNull(rowA("Title")) Then
                    strTitle = ""
                Else
                    strTitle = rowA("Title")
                End If
            End If
            If arrMax > 0 Then
				For i As Short = 0 To arrMax
                    ' Slot i takes the value of the column named by refiStr(i). An empty mapping,
                    ' or a value whose text is empty (DBNull included), gives "".
                    If refiStr(i).Length = 0 Then
                        iStr(i) = ""
                    Else
                        If rowA(refiStr(i)).ToString = "" Then
                            iStr(i) = ""
                        Else
                            iStr(i) = rowA(refiStr(i))
                        End If
                    End If
				Next 
			End If

            ' Val returns 0 when the ID column is not numeric.
            setSendMessagePre(Val(rowA("ID")), strEmail, strName, strCompany, strDepartment, strTitle)

            If strName.Length = 0 Then
                PvMailTo.Text = strEmail
            Else
                ' The "Name <address>" form is shown only when a name exists and importFlag is -1.
                ' Otherwise only the address is shown.
                If importFlag = -1 Then
                    PvMailTo.Text = strName & " <" & strEmail & ">"
                Else
                    PvMailTo.Text = strEmail
                End If
            End If
            PvMailSubject.Text = strMailSubject

            ' MailType 0 shows plain text in the text box. Any other value renders the message as
            ' HTML in the browser control.
            If MailType = 0 Then
                PvMailBody.Visible = True
                PvHtmlMailBody.Visible = False
                PvMailBody.Text = strMailMessage
            Else
                PvMailBody.Visible = False
                PvHtmlMailBody.Visible = True
                PvHtmlMailBody.DocumentText = strMailMessage
            End If

        Catch ex As Exception
            MessageBox.Show("プレビューデータ読み込みの際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        Finally
        End Try

    End Sub
	
	
	Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
		
		rPos = 0
		' Jumps to the first row.
		SendBeginningPre(strMailSubjectORG, strMailMessageORG)
		getPreviewData()
	End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' The guard keeps rPos at 0 or above.
        If rPos > 0 Then
            rPos = rPos - 1
            SendBeginningPre(strMailSubjectORG, strMailMessageORG)
            getPreviewData()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' The guard stops at the last row, rCount - 1.
        If rPos < rCount - 1 Then
            rPos = rPos + 1
            SendBeginningPre(strMailSubjectORG, strMailMessageORG)
            getPreviewData()
        End If
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' With a single row the view is already on the last row, so nothing is redrawn.
        If rCount > 1 Then
            rPos = (rCount - 1)
            SendBeginningPre(strMailSubjectORG, strMailMessageORG)
            getPreviewData()
        End If
    End Sub

    Private Sub FMailPreView_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Try
            Dim frmW, frmH As Integer
            Dim fomSize As System.Drawing.Size


            fomSize = Me.ClientSize
            frmW = fomSize.Width
            frmH = fomSize.Height

            '------------------------------------
            'サイズを変更後フォーム幅
            '------------------------------------
            PvMailSubject.Width = frmW
            PvMailBody.Width = frmW
            PvHtmlMailBody.Width = frmW
            PvAttachFile.Width = frmW

            ' The attachment list is shown only when it has items. In that case the bodies lose 42
            ' more pixels and the list sits 40 pixels above the bottom edge. For a client height
            ' of 561, the body is 455 pixels tall without attachments and 413 with them.
            If PvAttachFile.Items.Count = 0 Then
                PvMailBody.Height = frmH - 106
                PvHtmlMailBody.Height = frmH - 106
                PvAttachFile.Visible = False
            Else
                PvMailBody.Height = frmH - 106 - 42
                PvHtmlMailBody.Height = frmH - 106 - 42
                PvAttachFile.Visible = True
                PvAttachFile.Location = New Point(0, frmH - 40)
            End If

        Catch ex As Exception
            MessageBox.Show("フォームのサイズを変更した際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try
    End Sub


    Private Sub mnuExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Closing raises FormClosing, which clears the cached rows.
        Me.Close()
    End Sub
End Class
