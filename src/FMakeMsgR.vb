' Edits one reserved mail record in the MailData table of the reservation database: its
' registration name, subject, body and up to three attachment paths. Load either fills the fields
' from the row whose NicName equals targetMail or starts them empty, then builds the account and
' signature menus from the registration database. ToolStripButton1 checks the fields and then
' inserts a new row (when there is no target, or in copy mode) or rewrites the matching row, then
' closes the form. Attachments live only in AttachFileR until saved, and the Resize handler
' shrinks the body to make room for that list whenever it has items. The remaining menu items
' insert text at the body's caret, save or load plain text files, or open FMailPreView with the
' current content.
Partial Friend Class FMakeMsgR
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Loads a text file chosen by the user into the body at the caret, one line at a time. A
	''' cancelled dialog or a blank path leaves the body untouched.
	''' </summary>
	Private Function RsvReadText() As Integer
		Dim buf As String
		Dim FilePath As String
		' The wait cursor is set before the Try, so the reset at the end has to run on every path,
		' including the error path.
		Me.Cursor = Cursors.WaitCursor ''ホイールカーソル
		Dim dlg As New OpenFileDialog
        Try
            With dlg
                .Title = "テキスト形式の文章読込み"
                .FileName = "*.txt"
                .Filter = "テキスト ファイル|*.txt|すべてのファイル|*.*" 'ファイルの種類
                .FilterIndex = 1
                .RestoreDirectory = True
            End With
            If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                FilePath = dlg.FileName
                ''ファイル読込み
                If Len(Trim(FilePath)) > 0 Then
                    FileOpen(1, FilePath, OpenMode.Input) '開く
                    ' Assigning an empty string to SelectedText deletes whatever is selected and
                    ' leaves the caret there. Each line read below is then inserted at that spot,
                    ' in file order.
                    RsvMailBody.SelectedText = "" '本文部の初期化（内容を抹消）
                    Do Until EOF(1) '読込み	
                        buf = LineInput(1)
                        ' Trailing blanks are removed from every line and a CRLF is added back.
                        ' For example, the file line "abc  " becomes "abc" plus CRLF. The last
                        ' line also gets a CRLF, so the inserted block always ends with a line
                        ' break.
                        RsvMailBody.SelectedText = RTrim(buf) & Chr(13) & Chr(10)
                    Loop
                    FileClose(1) '閉じる
                End If
            End If
        Catch ex As Exception
            ' File number 1 is also used by SaveText. Closing it here means a failed read does not
            ' leave the channel open for the next read or save.
            FileClose(1)
            MessageBox.Show("テキスト読込み時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        dlg.Dispose()
		' Any error is caught above, so this line always runs and the wait cursor is always
		' reset.
		Me.Cursor = Cursors.Default '素のカーソル
	End Function

	''' <summary>
	''' Writes the whole body to a file the user picks. Output mode replaces any existing content of
	''' that file.
	''' </summary>
	Private Function SaveText() As Integer
        Dim s As New SaveFileDialog()
		Dim buf As String
		s.Title = "送信文保存"
		s.InitialDirectory = Application.StartupPath
		s.FileName = ""
		s.Filter = "テキスト ファイル|*.txt;*.log|すべてのファイル|*.*" 'ファイルの種類
		s.FilterIndex = 1
		s.AddExtension = True
		s.RestoreDirectory = True
        If s.ShowDialog() = DialogResult.OK Then
            If Len(s.FileName) > 0 Then
                ' RTrim here followed by Trim below strips blanks from both ends of the whole
                ' body, not per line. PrintLine then writes it as one block followed by a single
                ' line break.
                buf = RTrim(RsvMailBody.Text)
                Try
                    FileOpen(1, s.FileName, OpenMode.Output)
                    PrintLine(1, Trim(buf))
                    FileClose(1)
                Catch ex As Exception
                    ' Closes channel 1 on a failed open or write, so that RsvReadText and later
                    ' saves can use the number again.
                    FileClose(1)
                    MessageBox.Show("テキスト保存時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
        s.Dispose()
    End Function

    Private Sub RsvAttachFile1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub RsvAttachFile2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub RsvAttachFile3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub CancelButton_Click()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lays out the controls from the current client size. The body fills the width and sits 99
    ''' pixels below the top. When attachments exist, 42 more pixels are taken from the body and the
    ''' list is placed 40 pixels above the bottom. Example: at 810x550 the name and subject fields
    ''' are 610 wide, and the body is 810x451 with no attachments, or 810x409 with the list at
    ''' y=510. The count label stays 84 pixels from the right edge at y=98.
    ''' </summary>
    Private Sub FMakeMsgR_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Dim cSize As Size = Me.ClientSize
        Dim ClientW As Integer = cSize.Width
        Dim ClientH As Integer = cSize.Height
        ' An empty attachment list is hidden here. This is why ToolStripButton4 and mnuFileDelete
        ' call this handler after changing the list.
        If AttachFileR.Items.Count = 0 Then
            RsvName.Width = ClientW - 200
            RsvMailSubject.Width = ClientW - 200
            RsvMailBody.Size = New Size(ClientW, ClientH - 99)
            MailLenR.Location = New System.Drawing.Point(ClientW - 84, 98)
            AttachFileR.Visible = False
        Else
            RsvName.Width = ClientW - 200
            RsvMailSubject.Width = ClientW - 200
            RsvMailBody.Size = New Size(ClientW, ClientH - 99 - 42)
            MailLenR.Location = New System.Drawing.Point(ClientW - 84, 98)
            AttachFileR.Location = New Point(0, ClientH - 40)
            AttachFileR.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, whether it comes from saving, mnuExit or the window itself.
    ''' </summary>
    Private Sub FMakeMsgR_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TimerOn() ''送信側の自動更新タイマーをONに戻す
    End Sub
    ''' <summary>
    ''' Puts the given text at the caret of the subject when the subject has focus. Otherwise the
    ''' text goes into the body, including when no editor has focus. The text replaces any selected
    ''' text.
    ''' </summary>
    Public Sub InsertPlace(ByRef InsertMOJI As String)
        If Me.ActiveControl Is RsvMailSubject Then
            RsvMailSubject.SelectedText = InsertMOJI
        Else
            RsvMailBody.SelectedText = InsertMOJI
        End If
    End Sub
    ''' <summary>
    ''' Reloads the mail name list on FMailList from MailData. Rows with a database null name are
    ''' skipped, but empty-string names are still added.
    ''' </summary>
    Private Sub getMailList()
        ''メール名リスト読込み////////////////////////////////////////////////////////
        Dim connectDB As New OleDb.OleDbConnection ''データベース接続用ポインタの作成
        Try
            connectDB.ConnectionString = setRsvConnectionString() ''データベースに接続するための文字列
            connectDB.Open()
            Dim SQLcmd As New OleDb.OleDbCommand ''SQL命令用ポインタの作成
            SQLcmd.Connection = connectDB '接続
            SQLcmd.CommandText = "SELECT NicName FROM MailData;"
            Dim dr As OleDb.OleDbDataReader = SQLcmd.ExecuteReader()
            ''メールリストをクリア
            FMailList.MailList.Items.Clear()
            While dr.Read
                If IsDBNull(dr("NicName")) Then
                Else
                    FMailList.MailList.Items.Add(dr("NicName").ToString())
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("メールリスト読込み時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally closes the connection even when the query or the read fails.
            If Not connectDB Is Nothing Then
                connectDB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Saves the form into MailData. The fields are checked in order (name, subject, body), and
    ''' focus moves to the first empty one. Only the name is trimmed before the check, so a subject
    ''' or body made only of spaces passes.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click ''予約メール登録
        If Len(Trim(RsvName.Text)) = 0 Then
            MessageBox.Show("予約登録名を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            RsvName.Focus()
        Else
            If Len(RsvMailSubject.Text) = 0 Then
                MessageBox.Show("件名を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                RsvMailSubject.Focus()
            Else
                If Len(RsvMailBody.Text) = 0 Then
                    MessageBox.Show("本文を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    RsvMailBody.Focus()
                Else
                    ''新規登録ならDBにメールを新規登録する
                    If targetMail = "" Or OpenModeFlag = 1 Then
                        Dim myDs As New DataSet("RsvMailData")
                        Dim myDa As OleDb.OleDbDataAdapter
                        Dim myDr As DataRow ''データセット用データ行変数
                        Dim myDb As OleDb.OleDbConnection = New OleDb.OleDbConnection(setRsvConnectionString)
                        Try
                            ' The whole table is read so that the DataSet table has the MailData
                            ' schema for NewRow. The command builder below derives the INSERT
                            ' statement from this SELECT.
                            myDa = New OleDb.OleDbDataAdapter("SELECT * FROM MailData", myDb)
                            myDa.Fill(myDs, "RsvMailData")
                            myDr = myDs.Tables("RsvMailData").NewRow 'データセットテーブルへの行の割り当て
                            ' Name, subject and body are set only when non-empty. The checks above
                            ' have already required all three, so here they are always written.
                            If RsvName.Text <> "" Then	'送信設定名
                                myDr.Item("NicName") = RsvName.Text
                            End If
                            If RsvMailSubject.Text <> "" Then	'件名
                                myDr.Item("subject") = RsvMailSubject.Text
                            End If
                            ' The three Attach columns are filled in list order, and unused slots
                            ' get an empty string. The list never holds more than three items,
                            ' because mnuRegist_Click and Load add at most three.
                            If AttachFileR.Items.Count = 0 Then
                                myDr.Item("Attach1") = "" 'エラーなしで添付なしの場合
                                myDr.Item("Attach2") = "" 'エラーなしで添付なしの場合
                                myDr.Item("Attach3") = "" 'エラーなしで添付なしの場合
                            ElseIf AttachFileR.Items.Count = 1 Then
                                myDr.Item("Attach1") = AttachFileR.Items(0).ToString
                                myDr.Item("Attach2") = "" 'エラーなしで添付なしの場合
                                myDr.Item("Attach3") = "" 'エラーなしで添付なしの場合
                            ElseIf AttachFileR.Items.Count = 2 Then
                                myDr.Item("Attach1") = AttachFileR.Items(0).ToString
                                myDr.Item("Attach2") = AttachFileR.Items(1).ToString
                                myDr.Item("Attach3") = "" 'エラーなしで添付なしの場合
                            ElseIf AttachFileR.Items.Count = 3 Then
                                myDr.Item("Attach1") = AttachFileR.Items(0).ToString
                                myDr.Item("Attach2") = AttachFileR.Items(1).ToString
                                myDr.Item("Attach3") = AttachFileR.Items(2).ToString
                            End If
                            If RsvMailBody.Text <> "" Then	'本文
                                myDr.Item("BodyMessage") = RsvMailBody.Text
                            End If
                            myDs.Tables("RsvMailData").Rows.Add(myDr) 'データ行のデータセットテーブルへの追加
                            'データベース更新
                            Dim myCb As New OleDb.OleDbCommandBuilder(myDa)
                            myDa.Update(myDs, "RsvMailData")
                        Catch ex As Exception
                            MessageBox.Show("送信予約設定追加時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Finally
                            If Not myDb Is Nothing Then
                                myDb.Close()
                            End If
                        End Try
                    Else
                        ''修正時ならすでにあるメールを修正する
                        Dim myDs As New DataSet("RsvMailData")
                        Dim myDa As OleDb.OleDbDataAdapter
                        Dim myDb As OleDb.OleDbConnection = New OleDb.OleDbConnection(setRsvConnectionString)
                        Try
                            'データセット生成
                            myDa = New OleDb.OleDbDataAdapter("SELECT * FROM MailData WHERE (NicName=?)", myDb)
                            myDa.SelectCommand.Parameters.AddWithValue("NicName", targetMail)
                            'データセット生成
                            myDa.Fill(myDs, "RsvMailData")
                            If Len(RsvName.Text) > 0 Then
                                ' Only the first matching row is changed. If no row matches,
                                ' Rows(0) raises an error, and the Catch reports it as an update
                                ' failure with nothing written.
                                myDs.Tables("RsvMailData").Rows(0).Item("NicName") = RsvName.Text
                            Else
                                myDs.Tables("RsvMailData").Rows(0).Item("NicName") = ""
                            End If
                            If Len(RsvMailSubject.Text) > 0 Then
                                Dim sstrMailSubject As String
                                ' Only the first line of the subject is stored. A CRLF is looked
                                ' for first, then a lone CR, then a lone LF. Example: "Hello
                                ' \r\nWorld" has CRLF at position 7, so Mid takes 6 characters,
                                ' "Hello ", and RTrim gives "Hello". The insert path above stores
                                ' the subject as typed.
                                If InStr(RsvMailSubject.Text, Chr(13) & Chr(10)) > 0 Then
                                    sstrMailSubject = RTrim(Microsoft.VisualBasic.Mid(RsvMailSubject.Text, 1, InStr(RsvMailSubject.Text, Chr(13) & Chr(10)) - 1))
                                ElseIf InStr(RsvMailSubject.Text, Chr(13)) > 0 Then
                                    sstrMailSubject = RTrim(Microsoft.VisualBasic.Mid(RsvMailSubject.Text, 1, InStr(RsvMailSubject.Text, Chr(13)) - 1))
                                Else
                                    If InStr(RsvMailSubject.Text, Chr(10)) > 0 Then
                                        sstrMailSubject = RTrim(Microsoft.VisualBasic.Mid(RsvMailSubject.Text, 1, InStr(RsvMailSubject.Text, Chr(10)) - 1))
                                    Else
                                        sstrMailSubject = RTrim(RsvMailSubject.Text)
                                    End If
                                End If
                                myDs.Tables("RsvMailData").Rows(0).Item("subject") = sstrMailSubject
                            Else
                                myDs.Tables("RsvMailData").Rows(0).Item("subject") = ""
                            End If
                            ' Unlike the insert path, zero attachments fall through to the Else
                            ' branch, which blanks all three columns. This removes attachments the
                            ' user deleted.
                            If AttachFileR.Items.Count = 1 Then
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach1") = AttachFileR.Items(0).ToString
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach2") = ""
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach3") = ""
                            ElseIf AttachFileR.Items.Count = 2 Then
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach1") = AttachFileR.Items(0).ToString
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach2") = AttachFileR.Items(1).ToString
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach3") = ""
                            ElseIf AttachFileR.Items.Count = 3 Then
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach1") = AttachFileR.Items(0).ToString
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach2") = AttachFileR.Items(1).ToString
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach3") = AttachFileR.Items(2).ToString
                            Else
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach1") = ""
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach2") = ""
                                myDs.Tables("RsvMailData").Rows(0).Item("Attach3") = ""
                            End If
                            If Len(RsvMailBody.Text) > 0 Then
                                myDs.Tables("RsvMailData").Rows(0).Item("BodyMessage") = RsvMailBody.Text
                            Else
                                myDs.Tables("RsvMailData").Rows(0).Item("BodyMessage") = ""
                            End If
                            'データベース更新
                            Dim myCb As New OleDb.OleDbCommandBuilder(myDa)
                            myDa.Update(myDs, "RsvMailData")
                        Catch ex As Exception
                            MessageBox.Show("送信予約設定更新時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Finally
                            If Not myDb Is Nothing Then
                                myDb.Close()
                            End If
                        End Try
                    End If
                    ' The form is closed whether the insert or update succeeded or failed. The
                    ' mail list is then reloaded from the database.
                    Me.Close()
                    getMailList()
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click ''テキスト読込み
        ' FInsertR is closed before any dialog opens, so the two windows are not open at once.
        FInsertR.Close()
        RsvReadText() ''テキスト読込み
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click ''挿入文字
        FInsertR.Close()
        ' Close comes first so that ShowDialog opens FInsertR modally even if it was already
        ' showing.
        FInsertR.ShowDialog()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click ''ファイル添付
        FInsertR.Close()
        ' Reuses the attachment menu handler. The explicit Resize call then lays out the body and
        ' list, because mnuRegist_Click only makes the list visible.
        mnuRegist_Click(mnuRegist, New System.EventArgs)
        FMakeMsgR_Resize(Me, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' Places and sizes the window at a fixed 810x550, then lays out the controls as the Resize
    ''' handler does with no attachments. Next it fills the fields from the record named by
    ''' targetMail, or clears them for a new record.
    ''' </summary>
    Private Sub FMakeMsgR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.SetDesktopLocation(100, 120)
        Dim ClientW As Integer = 810
        Dim ClientH As Integer = 550
        Me.ClientSize = New Size(ClientW, ClientH)
        RsvName.Width = ClientW - 200
        RsvMailSubject.Width = ClientW - 200
        RsvMailBody.Size = New Size(ClientW, ClientH - 99)
        MailLenR.Location = New System.Drawing.Point(ClientW - 84, 98)
        AttachFileR.Visible = False
        If targetMail <> "" Then
            Dim myDs As New DataSet("RsvMailData")
            Dim myDa As OleDb.OleDbDataAdapter
            Dim myDr As DataRow ''データセット用データ行変数
            Dim myDb As New OleDb.OleDbConnection
            Dim myCommand As New OleDb.OleDbCommand
            Dim selectSTR As String
            Try
                'データベース接続
                myDb.ConnectionString = setRsvConnectionString
                myCommand.Connection = myDb
                'データベース接続
                myDb.Open()
                selectSTR = "SELECT * FROM MailData WHERE NicName=?"
                myDa = New OleDb.OleDbDataAdapter(selectSTR, myDb)
                myDa.SelectCommand.Parameters.AddWithValue("NicName", targetMail)
                'データセット生成
                myDa.Fill(myDs, "RsvMailData")
                ' If several rows share the name, each one overwrites the fields in turn, so the
                ' last row read is what the form shows.
                For Each myDr In myDs.Tables("RsvMailData").Rows
                    If OpenModeFlag = 1 Then
                        ' In copy mode the name gets "のコピー" appended. ToolStripButton1 then saves
                        ' it as a new row, so the copy does not overwrite the source under the
                        ' same name.
                        RsvName.Text = myDr.Item("nicName") & "のコピー"
                    Else
                        RsvName.Text = myDr.Item("nicName")
                    End If

                    RsvMailSubject.Text = myDr.Item("subject")
                    AttachFileR.Items.Clear()
                    ' Empty attachment columns are skipped, so the list holds only real paths and
                    ' its count matches the number of filled columns.
                    If myDr.Item("Attach1").ToString <> "" Then AttachFileR.Items.Add(myDr.Item("Attach1").ToString)
                    If myDr.Item("Attach2").ToString <> "" Then AttachFileR.Items.Add(myDr.Item("Attach2").ToString)
                    If myDr.Item("Attach3").ToString <> "" Then AttachFileR.Items.Add(myDr.Item("Attach3").ToString)
                    RsvMailBody.Text = myDr.Item("BodyMessage")
                Next
                ' Moves the list into place, using the same offsets as the Resize handler, when
                ' the loaded record has attachments.
                If AttachFileR.Items.Count > 0 Then
                    RsvMailBody.Size = New Size(ClientW, ClientH - 99 - 42)
                    AttachFileR.Location = New Point(0, ClientH - 40)
                    AttachFileR.Visible = True
                End If
            Catch ex As Exception
                MessageBox.Show("フォーム読込み時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If Not myDb Is Nothing Then
                    myDb.Close()
                End If
            End Try
        Else
            RsvName.Text = ""
            RsvMailSubject.Text = ""
            AttachFileR.Items.Clear()
            RsvMailBody.Text = ""
        End If
        ' Both menus are rebuilt on every load, so they reflect the current registration database.
        AddMenuAccountR()
        AddMenuSignetureR()
    End Sub
    ''送信設定名をメニューに追加する
    Private Sub AddMenuAccountR()
        ' Builds the preview menu with one item per non-empty NicName in ConnectRule. Each item is
        ' wired to SelectAccountR_Click.
        Dim AccountCount As Short = 0
        Dim connectDB As New OleDb.OleDbConnection ''データベース接続用ポインタの作成
        connectDB.ConnectionString = setRegConnectionString() ''データベースに接続するための文字列
        connectDB.Open()
        Dim SQLcmd As New OleDb.OleDbCommand("SELECT NicName FROM ConnectRule;", connectDB) ''SQL命令用ポインタの作成
        Try
            mnuPreview.DropDownItems.Clear()
            Dim dr As OleDb.OleDbDataReader = SQLcmd.ExecuteReader()
            While dr.Read ''送信名をコンボボックスに登録する
                If Len(dr("NicName").ToString()) > 0 Then
                    Dim mnu As New System.Windows.Forms.ToolStripMenuItem()
                    mnu.Text = dr("NicName").ToString()
                    mnuPreview.DropDownItems.Add(mnu)
                    ''オンクリック設定
                    AddHandler mnuPreview.DropDownItems(AccountCount).Click, AddressOf SelectAccountR_Click
                    AccountCount = AccountCount + 1
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("メニューに送信設定リストを登録する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not connectDB Is Nothing Then
                connectDB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Previews the current subject and body for the chosen account. The clicked item's text
    ''' (ToolStripMenuItem.ToString returns its Text) is the account name.
    ''' </summary>
    Private Sub SelectAccountR_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RegularFlag = 0 'メール作成中は自動更新停止
        Dim sstrNicName As String = sender.ToString
        Dim AccountID As Short = getAccountTableName(sstrNicName) '送信設定のテーブル番号を取得
        Try
            strMailSubjectORG = RsvMailSubject.Text
            strMailMessageORG = RsvMailBody.Text
            ' The subject and body are stored in strMailSubjectORG and strMailMessageORG before
            ' SendBeginningPre receives them.
            SendBeginningPre(strMailSubjectORG, strMailMessageORG)
            If AttachFileR.Items.Count > 0 Then
                Dim m As Short
                FMailPreView.PvAttachFile.Items.Clear()
                ' Copies the attachment paths into the preview's list in order. The list was
                ' cleared first, so earlier previews leave nothing behind.
                For m = 0 To AttachFileR.Items.Count - 1 'インデックス数分繰り返します
                    FMailPreView.PvAttachFile.Items.Add(AttachFileR.Items(m).ToString)
                Next
                Dim ClientW As Integer = 618
                Dim ClientH As Integer = 511
                ' Sizes the preview to 618x511. The body gets 511-92-45 = 374 pixels of height,
                ' and the 43-pixel attachment list sits at y=468 along the bottom.
                FMailPreView.ClientSize = New Size(ClientW, ClientH)
                FMailPreView.PvMailBody.Size = New Size(ClientW, ClientH - 92 - 45)
                FMailPreView.PvAttachFile.Size = New Point(ClientW, 43)
                FMailPreView.PvAttachFile.Location = New Point(0, ClientH - 43)
                FMailPreView.PvAttachFile.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show("送信設定名が選択された際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Showing the preview in Finally means it opens modally even when preparing it failed.
            FMailPreView.ShowDialog()
        End Try
    End Sub

    ''署名をメニューに登録する
    Private Sub AddMenuSignetureR()
        ' Builds the signature menu from the Signeture table in ID order. Names that are empty
        ' after ToString are skipped.
        Dim SignetureCount As Short = 0
        Dim connectDB As New OleDb.OleDbConnection ''データベース接続用ポインタの作成
        connectDB.ConnectionString = setRegConnectionString() ''データベースに接続するための文字列
        connectDB.Open()
        Dim SQLcmd As New OleDb.OleDbCommand("SELECT SignetureName, SignetureText From Signeture ORDER BY ID;", connectDB) ''SQL命令用ポインタの作成
        Try
            mnuSigneture.DropDownItems.Clear()
            Dim dr As OleDb.OleDbDataReader = SQLcmd.ExecuteReader()
            While dr.Read ''署名名をコンボボックスに登録する
                If Len(dr("SignetureName").ToString()) > 0 Then
                    Dim mnu As New System.Windows.Forms.ToolStripMenuItem()
                    mnu.Text = dr("SignetureName").ToString()
                    mnuSigneture.DropDownItems.Add(mnu)
                    ''オンクリック設定
                    AddHandler mnuSigneture.DropDownItems(SignetureCount).Click, AddressOf SelectSignetureR_Click
                    SignetureCount = SignetureCount + 1
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("メニューに署名リストを登録する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not connectDB Is Nothing Then
                connectDB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the text of the chosen signature at the body's caret, looked up by the menu item's
    ''' text. If several rows share that name, each non-empty text is inserted one after another.
    ''' Leading and trailing blanks are trimmed.
    ''' </summary>
    Private Sub SelectSignetureR_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sstrNicName As String = sender.ToString
        Dim connectDB As New OleDb.OleDbConnection ''データベース接続用ポインタの作成
        connectDB.ConnectionString = setRegConnectionString() '署名テンプレートファイル
        connectDB.Open()
        Dim SQLcmd As New OleDb.OleDbCommand("SELECT SignetureText From Signeture WHERE SignetureName=?;", connectDB) ''SQL命令用ポインタの作成
        SQLcmd.Parameters.AddWithValue("SignetureName", sstrNicName)
        Try
            Dim dr As OleDb.OleDbDataReader = SQLcmd.ExecuteReader()
            While dr.Read ''選択された署名を本文に転記する
                If Len(dr("SignetureText").ToString()) > 0 Then
                    RsvMailBody.SelectedText = Trim(dr("SignetureText").ToString())
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("選択された署名を本文に挿入する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not connectDB Is Nothing Then
                connectDB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same action as ToolStripButton2: closes FInsertR, then reads a text file into the body.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        FInsertR.Close()
        RsvReadText() 'テキスト読込み
    End Sub

    ''' <summary>
    ''' Closes FInsertR, then writes the body to a file.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        FInsertR.Close()
        SaveText() 'テキスト保存
    End Sub
    Private Sub mnuBaseTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaseTag.Click
        ' Inserts a full HTML 4.01 page skeleton at the caret. The charset comes from CharCode at
        ' the time of the click, and six empty lines are left inside body for typing.
        RsvMailBody.SelectedText = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"" ""http://www.w3.org/TR/html4/loose.dtd"">" & Chr(13) & Chr(10) & _
                                  "<html lang=""ja"">" & Chr(13) & Chr(10) & "<head>" & Chr(13) & Chr(10) & _
                                  "<meta http-equiv=Content-Type content=""text/html; charset=" & CharCode & """> " & Chr(13) & Chr(10) & _
                                  "<title>メッセージタイトル</title>" & Chr(13) & Chr(10) & "</head>" & Chr(13) & Chr(10) & _
                                  "<body>" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                  "</body>" & Chr(13) & Chr(10) & "</html>"
    End Sub
    Private Sub mnuTableTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTableTag.Click
        ' Inserts a one-header, one-data-cell table, with tabs for nesting and CRLF between lines.
        RsvMailBody.SelectedText = "<table width=""100%"" border=""0"" cellspacing=""0"" cellpadding=""0"">" & Chr(13) & Chr(10) & _
                                  Chr(9) & "<tr>" & Chr(13) & Chr(10) & _
                                  Chr(9) & Chr(9) & "<th></th>" & Chr(13) & Chr(10) & _
                                  Chr(9) & "</tr>" & Chr(13) & Chr(10) & _
                                  Chr(9) & "<tr>" & Chr(13) & Chr(10) & _
                                  Chr(9) & Chr(9) & "<td></td>" & Chr(13) & Chr(10) & _
                                  Chr(9) & "</tr>" & Chr(13) & Chr(10) & _
                                  "</table>"
    End Sub
    Private Sub mnuBrTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBrTag.Click
        RsvMailBody.SelectedText = "<br />"
    End Sub
    Private Sub mnuPTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPTag.Click
        RsvMailBody.SelectedText = "<p></p>"
    End Sub
    Private Sub mnuLinkTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinkTag.Click
        ' The asterisks are placeholders in the inserted link, for the user to replace.
        RsvMailBody.SelectedText = "<a href=""http://*******"">*******</a>"
    End Sub
    Private Sub mnuImgTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImgTag.Click
        RsvMailBody.SelectedText = "<img src=""http://*******"">"
    End Sub
    ''' <summary>
    ''' Opens FInsertR modally without closing it first, unlike the toolbar button.
    ''' </summary>
    Private Sub mnuInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsert.Click
        FInsertR.ShowDialog()
    End Sub
    Private Sub mnuCenterTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCenterTag.Click
        RsvMailBody.SelectedText = "<center></center>"
    End Sub

    Private Sub mnuHrTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHrTag.Click
        RsvMailBody.SelectedText = "<hr>"
    End Sub

    ''' <summary>
    ''' Adds one file chosen by the user to the attachment list, up to three, matching the three
    ''' Attach columns.
    ''' </summary>
    Private Sub mnuRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegist.Click
        FInsertR.Close()
        'ダイアログを表示する
        Dim dlg As New OpenFileDialog
        Try
            With dlg
                .Title = "添付ファイル選択"
                .Filter = "すべてのファイル|*.*"
                ' Cancelling the dialog leaves through Exit Sub. Because that is inside the Try,
                ' the Finally still disposes the dialog.
                .FilterIndex = 2
                .RestoreDirectory = True
            End With
            If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                stFileName = dlg.FileName
            Else
                Exit Sub
            End If
            ' At three items, the new path is not added and a warning is shown instead.
            If AttachFileR.Items.Count < 3 Then
                AttachFileR.Items.Add(stFileName)
            Else
                MessageBox.Show("予約送信の場合、添付できるファイルは3つまでに制限されています。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Only the visibility changes here. Callers that need the layout updated call the
            ' Resize handler afterwards.
            AttachFileR.Visible = True
        Catch ex As Exception
        Finally
            dlg.Dispose()
        End Try
    End Sub
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Removes the selected attachment. It does nothing when no item is selected.
    ''' </summary>
    Private Sub mnuFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDelete.Click
        Try
            FInsertR.Close()
        Catch ex As Exception
        End Try
        Dim selectedIndex As Integer
        If (AttachFileR.SelectedIndex = -1) Then Return
        selectedIndex = AttachFileR.SelectedIndex
        AttachFileR.Items.RemoveAt(selectedIndex)
        ' When the last attachment is removed, the Resize handler hides the list and gives the
        ' space back to the body.
        If AttachFileR.Items.Count = 0 Then
            FMakeMsgR_Resize(Me, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Shows the combined Shift_JIS byte count of subject and body, which counts half-width
    ''' characters as 1 and full-width as 2. The + is evaluated before the &amp;, so the two counts
    ''' are added first. Example: subject "件名" (4 bytes) and body "ab" (2 bytes) give "半角6文字".
    ''' </summary>
    Private Sub RsvMailSubject_TextChanged(sender As Object, e As System.EventArgs) Handles RsvMailSubject.TextChanged
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        MailLenR.Text = "半角" & encoding.GetByteCount(RsvMailSubject.Text) + encoding.GetByteCount(RsvMailBody.Text) & "文字"
    End Sub

    ''' <summary>
    ''' Same count as the subject handler, so editing either field keeps the label current.
    ''' </summary>
    Private Sub RsvMailBody_TextChanged(sender As Object, e As System.EventArgs) Handles RsvMailBody.TextChanged
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        MailLenR.Text = "半角" & encoding.GetByteCount(RsvMailSubject.Text) + encoding.GetByteCount(RsvMailBody.Text) & "文字"
    End Sub
    Private Sub mnuEmoji_Click(sender As System.Object, e As System.EventArgs) Handles mnuEmoji.Click
        ' EmojiFlag is set before the dialog opens. DialogEmoji is shown modelessly with this form
        ' as owner, so editing can go on while it is open.
        EmojiFlag = 1
        DialogEmoji.Show(Me)
    End Sub
End Class
