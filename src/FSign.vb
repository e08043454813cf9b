' Loads, creates, copies and saves one signature record in the Signeture table through OleDb,
' using the shared values targetSign and OpenModeFlag. On load, an empty targetSign leaves the
' fields blank; otherwise the row with that name fills the text and ID, and the name is kept or
' marked as a copy. OK either inserts a new row or updates the row whose ID was loaded. Every
' close, whether from OK, Cancel or the window, refills FSignList.SignList and then calls TimerOn.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Friend Class FSign
    Inherits System.Windows.Forms.Form
    Private Sub FSign_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close, including the window's close box, so the list is refilled here.
        getSignList()
        TimerOn()
    End Sub

    Private Sub FSign_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '新規作成の場合の処理
        If targetSign = "" Then
            sigName.Text = ""
            sigText.Text = ""
            sigID.Text = ""
        Else
            Dim Cn As New OleDbConnection
            Try
                Cn.ConnectionString = setRegConnectionString()
                Cn.Open()

                Dim Coms As New OleDbCommand()
                Coms.Connection = Cn

                ' OleDb binds "?" placeholders by position, so the parameter name added below is
                ' not used for matching.
                Coms.CommandText = "SELECT * FROM Signeture WHERE SignetureName=?;"
                Coms.Parameters.AddWithValue("@SignetureName", targetSign)

                Dim DR As OleDbDataReader = Coms.ExecuteReader()
                ' The list is refilled by getSignList when this form closes.
                FSignList.SignList.Items.Clear()
                ' If several rows share the name, each one overwrites the fields and the last row
                ' read wins. If no row matches, the fields keep their previous contents.
                While DR.Read()
                    sigText.Text = DR.Item("SignetureText").ToString
                    sigID.Text = DR.Item("ID").ToString
                    ' A flag of 0 keeps the name as stored. Any other value appends "のコピー", so
                    ' "Work" becomes "Workのコピー". The original ID is still loaded in both cases.
                    If OpenModeFlag = 0 Then
                        '編集モード
                        sigName.Text = DR.Item("SignetureName").ToString
                    Else
                        'コピーモード
                        sigName.Text = DR.Item("SignetureName").ToString & "のコピー"
                    End If
                End While
                DR.Close()

            Catch excep As Exception
                    MessageBox.Show("署名リストのコピー作成時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Return inside Catch still runs Finally, so the connection is closed on failure
                ' too.
                Return
            Finally
                Cn.Close()
            End Try
        End If

    End Sub

    Private Sub getSignList()
        Dim Cn As New OleDbConnection
        Try
            Cn.ConnectionString = setRegConnectionString()
            Cn.Open()

            Dim Coms As New OleDbCommand()
            Coms.Connection = Cn

            ' There is no ORDER BY, so the list follows the order the provider returns.
            Coms.CommandText = "SELECT SignetureName FROM Signeture;"

            Dim DR As OleDbDataReader = Coms.ExecuteReader()
            FSignList.SignList.Items.Clear()
            While DR.Read()
                ' The empty Then branch skips rows whose name is DBNull, so only non-null names
                ' reach the list.
                If IsDBNull(DR.Item("SignetureName")) Then
                Else
                    FSignList.SignList.Items.Add(DR.Item("SignetureName").ToString)
                End If
            End While

            DR.Close()

        Catch excep As Exception
                MessageBox.Show("署名リスト取得時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            Cn.Close()
        End Try
    End Sub
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Close()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Trim only serves the check: a name of spaces alone is refused, but a valid name is saved
        ' untrimmed.
        If Len(Trim(sigName.Text)) = 0 Then
            MessageBox.Show("登録名が未入力のため保存できません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sigName.Focus()
            Return
        End If

        ' A flag of 1 inserts a row without an ID column, leaving the database to assign it. Any
        ' other flag updates the row matched by sigID.
        If OpenModeFlag = 1 Then
            'INSERT
            'データベースへの格納
            Dim Cn As New OleDbConnection(setRegConnectionString)
            Try
                Cn.Open()

                Dim Coms As New OleDbCommand("INSERT INTO Signeture (SignetureName, SignetureText) VALUES (?, ?)", Cn)
                Coms.Parameters.AddWithValue("@SignetureName", sigName.Text)
                Coms.Parameters.Add("@SignetureText", OleDbType.LongVarWChar).Value = sigText.Text
                Coms.ExecuteNonQuery()

            Catch excep As Exception
                    MessageBox.Show("署名登録の際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Finally
                Cn.Close()
            End Try
        Else
            'UPDATE
            Dim Cn As New OleDbConnection(setRegConnectionString)
            Try
                Cn.Open()

                Dim Coms As New OleDbCommand("UPDATE Signeture SET SignetureName = ?, SignetureText = ? WHERE ID = ?", Cn)
                Coms.Parameters.AddWithValue("@SignetureName", sigName.Text)
                Coms.Parameters.Add("@SignetureText", OleDbType.LongVarWChar).Value = sigText.Text
                ' With Option Strict Off, the ID text is assigned to an Integer parameter and
                ' converted when the command runs.
                Coms.Parameters.Add("@ID", OleDbType.Integer).Value = sigID.Text

                Coms.ExecuteNonQuery()

            Catch excep As Exception
                    MessageBox.Show("署名登録の際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Returning on failure keeps the form open with the user's input, so the save can
                ' be tried again.
                Return
            Finally
                Cn.Close()
            End Try

        End If

        ' Closing raises FormClosed, which refills the list so it shows the saved name.
        Me.Close()
    End Sub
End Class
