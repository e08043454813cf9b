' Lists the nicknames stored in the MailData table and lets the user create, copy, edit or delete
' the reservation mail chosen there. Before FMakeMsgR is shown modally, the chosen name goes into
' the shared targetMail and a mode goes into OpenModeFlag, so both must be set before ShowDialog.
' Load and delete each open their own OleDb connection and refill the list with the same query.
' Closing the form calls TimerOn.
Imports System.Data.OleDb

Friend Class FMailList
	Inherits System.Windows.Forms.Form

    '終了処理を行う
    Private Sub CloseButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseButton.Click
        ' Closing here raises FormClosed, which runs TimerOn.
        Me.Close()
    End Sub

    'フォームがアクティベートされるときに発生するイベント
    Private Sub FMailList_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        'フォーム内コントロールに対してツールチップを表示
        ToolTip1.SetToolTip(NewMailButton, "新しい予約メールを作成")
        ToolTip1.SetToolTip(MailCopyButton, "既存の予約メールをコピー")
        ToolTip1.SetToolTip(MailEditButton, "既存の予約メールを編集")
        ToolTip1.SetToolTip(MailDeleteButton, "既存の予約メールを削除")
        ToolTip1.SetToolTip(CloseButton, "予約メール一覧を閉じる")
    End Sub

    '初期化を行う
    Private Sub FMailList_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim rsvAccess As New OleDbConnection
        Dim rsvAC As OleDbCommand

        Try
            rsvAccess.ConnectionString = setRsvConnectionString()
            rsvAccess.Open()
            rsvAC = New OleDbCommand
            rsvAC.Connection = rsvAccess
            rsvAC.CommandText = "SELECT NicName FROM MailData;"

            Dim rsvReader As OleDbDataReader = rsvAC.ExecuteReader()
            ' The list is cleared only after the reader opens, so a failed connection or query
            ' leaves the earlier items in place.
            MailList.Items.Clear()

            While rsvReader.Read()
                ' Rows with a NULL nickname are skipped, so rows "A", NULL, "B" show as A and B.
                If IsDBNull(rsvReader("NicName")) Then
                    Continue While
                End If

                MailList.Items.Add(rsvReader("NicName").ToString())
            End While

            rsvReader.Close()


        Catch ex As Exception
            MessageBox.Show("予約メールリスト取得の際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' rsvAccess is always created by New, so this line closes it whether or not Open
            ' succeeded.
            If rsvAccess IsNot Nothing Then rsvAccess.Close()
        End Try

    End Sub

    'メインに制御を返す
    Private Sub FMailList_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs however the form is closed, whether by the close button or the window frame.
        TimerOn()
    End Sub

    '予約メールを編集する
    Private Sub MailEditButton_Click(sender As Object, e As EventArgs) Handles MailEditButton.Click
        ' MailList.Text is the selected item's text, or empty when nothing is selected.
        targetMail = MailList.Text

        If targetMail = "" Then
            MessageBox.Show("編集するメールをリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'フォームの動作モードを設定
        OpenModeFlag = 0

        '予約メールの作成・編集フォームを開く
        FMakeMsgR.ShowDialog()

    End Sub

    '新しい予約メールを作成する
    Private Sub NewMailButton_Click(sender As Object, e As EventArgs) Handles NewMailButton.Click

        ' An empty name with mode 0 is what separates a new mail from an edit, which passes a
        ' selected name with the same mode.
        targetMail = ""
        'フォームの動作モードを設定
        OpenModeFlag = 0

        '新規予約メールの作成・編集フォームを開く
        FMakeMsgR.ShowDialog()

    End Sub

    '予約メールを編集する
    Private Sub MailList_DoubleClick(sender As Object, e As EventArgs) Handles MailList.DoubleClick

        ' Double-clicking does the same checks and sets the same mode as the edit button, so both
        ' routes open the dialog in the same way.
        targetMail = MailList.Text

        If targetMail = "" Then
            MessageBox.Show("編集するメールをリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'フォームの動作モードを設定
        OpenModeFlag = 0

        '予約メールの作成・編集フォームを開く
        FMakeMsgR.ShowDialog()

    End Sub

    '予約メールを削除する
    Private Sub MailDeleteButton_Click(sender As Object, e As EventArgs) Handles MailDeleteButton.Click

        Dim rsvAC As OleDbCommand

        targetMail = MailList.Text

        If targetMail = "" Then
            MessageBox.Show("削除するメールをリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim rsvAccess As New OleDbConnection(setRsvConnectionString())

        ' OleDb binds ? placeholders by position, so the "@nicName" name below plays no part in
        ' matching; only the order of values counts.
        rsvAC = New OleDbCommand("DELETE FROM MailData WHERE nicName=?", rsvAccess)
        rsvAC.Parameters.AddWithValue("@nicName", targetMail)

        Try
            rsvAccess.Open()
            rsvAC.ExecuteNonQuery()
            ' Clearing the parameters lets this command object be reused for the reload query,
            ' which has no placeholders.
            rsvAC.Parameters.Clear()
            rsvAC.Connection = rsvAccess
            rsvAC.CommandText = "SELECT NicName FROM MailData;"

            Dim rsvReader As OleDbDataReader = rsvAC.ExecuteReader()
            ' The list is refilled so the deleted nickname disappears, but if the delete throws,
            ' the reload is skipped and the list stays unchanged.
            MailList.Items.Clear()

            While rsvReader.Read()
                If IsDBNull(rsvReader("NicName")) Then
                    Continue While
                End If

                MailList.Items.Add(rsvReader("NicName").ToString())
            End While

            rsvReader.Close()

        Catch ex As Exception
            ' Errors from either the delete or the reload are shown with the exception's own
            ' message.
            MessageBox.Show(ex.Message, "エラー通知")
        End Try

        ' This line is reached on success and on error, because the Catch does not rethrow.
        rsvAccess.Close()

    End Sub

    '既存メールをコピーして新規メールを作成する
    Private Sub MailCopyButton_Click(sender As Object, e As EventArgs) Handles MailCopyButton.Click

        targetMail = MailList.Text

        If targetMail = "" Then
            MessageBox.Show("コピー元となるメールをリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'フォームの動作モードを設定
        OpenModeFlag = 1

        '予約メールの作成・編集フォームを開く(既存のメールをコピー済み)
        FMakeMsgR.ShowDialog()


    End Sub

End Class
