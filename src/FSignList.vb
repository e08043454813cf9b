' Lists the signature names stored in the Signeture table and lets the user create, copy, edit or
' delete them. Load and the delete handler both read every non-null SignetureName into SignList,
' and delete removes the selected name first, then reloads so the list matches the table. Create,
' copy, edit and double-click do not touch the database here. They set the shared targetSign and
' OpenModeFlag and then open FSign modally, so both values must be set before ShowDialog. Closing
' the form calls TimerOn.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Friend Class FSignList
    Inherits System.Windows.Forms.Form

    '「閉じる」ボタン
    Private Sub CloseButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    '当フォームがアクティブ
    Private Sub FSignList_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Tooltips are reassigned every time the form becomes active, not only once at load.
        ToolTip1.SetToolTip(NewSignButton, "新しい署名を作成")
        ToolTip1.SetToolTip(SignCopyButton, "既存の署名をコピー")
        ToolTip1.SetToolTip(SignEditButton, "既存の署名を編集")
        ToolTip1.SetToolTip(SignDeleteButton, "既存の署名を削除")
        ToolTip1.SetToolTip(CloseButton, "署名一覧を閉じる")
    End Sub

    '当フォームロード
    Private Sub FSignList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim cn As New OleDbConnection

        Try

            ' The connection string is fetched from setRegConnectionString on every open rather
            ' than cached.
            cn.ConnectionString = setRegConnectionString()
            cn.Open()

            Dim cm As New OleDbCommand
            cm.Connection = cn
            cm.CommandText = "SELECT SignetureName FROM Signeture;"
            Dim dr As OleDbDataReader = cm.ExecuteReader()

            '処理
            SignList.Items.Clear()
            ' Rows whose SignetureName is DBNull are skipped, so the list can hold fewer entries
            ' than the table has rows.
            While dr.Read()
                If IsDBNull(dr("SignetureName")) Then
                Else
                    SignList.Items.Add(dr("SignetureName").ToString())
                End If
            End While
            dr.Close()

        Catch ex As Exception
            ' On failure the form still opens, and SignList keeps whatever was added before the
            ' error.
            MessageBox.Show("署名リスト取得の際にエラーが発生しました。", _AssemblyName, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Error)
            '処理はスキップ

        Finally
            ' Runs whether or not the query succeeded, so the connection is closed on both paths.
            If Not cn Is Nothing Then cn.Close()
        End Try

    End Sub


    '当フォームクローズ
    Private Sub FSignList_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '受信確認タイマオン
        TimerOn()

    End Sub


    '新規作成ボタン
    Private Sub NewSignButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewSignButton.Click

        Try

            ' An empty targetSign with OpenModeFlag 1 is what separates create from copy, which
            ' also uses flag 1 but passes a selected name.
            targetSign = ""
            OpenModeFlag = 1
            FSign.ShowDialog()

        Catch ex As Exception
            MessageBox.Show("署名画面を開く際にエラーが発生しました。", _AssemblyName, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'コピーボタン
    Private Sub SignCopyButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SignCopyButton.Click

        Try

            ' SignList.Text is the selected item's text, and it is empty when nothing is selected,
            ' which the check below relies on.
            targetSign = Me.SignList.Text

            If targetSign = "" Then
                MessageBox.Show("コピー元となる署名をリストから選択してください。", _AssemblyName, _
                                              MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            OpenModeFlag = 1
            FSign.ShowDialog()

        Catch ex As Exception
            MessageBox.Show("署名画面を開く際にエラーが発生しました。", _AssemblyName, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '削除ボタン
    Private Sub SignDeleteButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SignDeleteButton.Click

        targetSign = Me.SignList.Text
        If targetSign = "" Then
            MessageBox.Show("削除する署名をリストから選択してください。", _AssemblyName, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim cn As OleDbConnection
        Dim cm As OleDbCommand

        Try

            cn = New OleDbConnection(setRegConnectionString)
            cn.Open()
            ' The ? placeholder is bound by position in OleDb, so the parameter name given below
            ' does not affect matching. Every row with the selected name is deleted, so duplicate
            ' names all go at once.
            cm = New OleDbCommand("DELETE FROM Signeture WHERE SignetureName=?", cn)
            cm.Parameters.AddWithValue("@SignetureName", targetSign)

            cm.ExecuteNonQuery()

            ' The parameter is cleared before the command is reused for the SELECT, which has no
            ' placeholder.
            cm.Parameters.Clear()
            cm.Connection = cn
            cm.CommandText = "SELECT SignetureName FROM Signeture;"
            ' The list is reloaded after the delete, so the removed name disappears and names
            ' changed elsewhere appear.
            Dim dr As OleDbDataReader = cm.ExecuteReader()

            '処理
            SignList.Items.Clear()
            While dr.Read()
                If IsDBNull(dr("SignetureName")) Then
                Else
                    SignList.Items.Add(dr("SignetureName").ToString())
                End If
            End While
            dr.Close()

        Catch ex As Exception
            MessageBox.Show("署名削除の際にエラーが発生しました。", _AssemblyName, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Error)
            '処理はスキップ

        Finally
            If Not cn Is Nothing Then cn.Close()
        End Try

    End Sub

    '編集ボタン
    Private Sub SignEditButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SignEditButton.Click
        Try

            targetSign = Me.SignList.Text

            If targetSign = "" Then
                MessageBox.Show("編集する署名をリストから選択してください。", _AssemblyName, _
                                              MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' OpenModeFlag 0 with a selected name is the edit path, and the double-click handler
            ' below sets the same values.
            OpenModeFlag = 0
            FSign.ShowDialog()

        Catch ex As Exception
            MessageBox.Show("署名画面を開く際にエラーが発生しました。", _AssemblyName, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '特定署名ダブルクリック
    Private Sub SignList_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SignList.DoubleClick

        Try

            ' A double-click repeats the edit button's steps, including the empty-selection check,
            ' which catches a double-click on blank list space.
            targetSign = Me.SignList.Text

            If targetSign = "" Then
                MessageBox.Show("編集する署名をリストから選択してください。", _AssemblyName, _
                                              MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            OpenModeFlag = 0
            FSign.ShowDialog()

        Catch ex As Exception
            MessageBox.Show("署名画面を開く際にエラーが発生しました。", _AssemblyName, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
