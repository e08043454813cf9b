' Adjusts the connection settings form to the data source picked in DatabaseType. setFConnectRule
' reads the combo box's text, writes a numeric type code into dbFileType, and then shows, hides,
' enables, relabels and moves the file, server, database, user ID and password controls to match.
' Label10 is shown in every branch, and its caption names whichever input fills the first row:
' defTable with its browse button for file sources, or defServerName for server sources.
' dbFileType is shared state: its previous code decides whether the spreadsheet warning appears,
' so it must already hold a number before setFConnectRule runs. dbRelationItemsClear is separate;
' it blanks the connection fields only after a Yes/No prompt.
Imports System.Data.OleDb
Imports Microsoft.Win32


Partial Friend Class FConnectRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' setFConnectRule reads only this control's Text, so each item string must match one of the
    ''' Case labels exactly, character for character, or no branch runs.
    ''' </summary>
    Public WithEvents DatabaseType As ComboBox

#Region "データベース関係"

    '各項目を選択したときの処理
    Private Sub setFConnectRule()
        Select Case Me.DatabaseType.Text
            Case "Access2000-2003(*.md*)"


                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(0)
                '--------------------------------------------------

                Me.Label10.Visible = True
                Me.Label10.Text = "ファイル名"

                Me.defTable.Visible = True
                Me.defTable.Enabled = True

                Me.OpenFileDialog_OpenButton.Visible = True
                Me.OpenFileDialog_OpenButton.Enabled = True

                Me.defServerName.Visible = False
                Me.defServerName.Enabled = False

                Me.Label70.Visible = False

                Me.defDatabaseName.Visible = False
                Me.defDatabaseName.Enabled = False

                Me.Label1.Visible = True
                Me.Label1.Text = "テーブル名"
                ' In the file-database layout the password row sits at y 114 and the table row
                ' below it at y 148. Label1 is placed 4 pixels below CTable, the same offset the
                ' server layouts use (125 against 121).
                Me.Label1.Location = New System.Drawing.Point(9, 148)
                Me.CTable.Location = New System.Drawing.Point(112, 144)

                Me.Label69.Visible = False

                ' The file-database layout hides the user ID field and keeps only the password
                ' field.
                Me.dbUserID.Visible = False
                Me.dbUserID.Enabled = False

                Me.Label66.Visible = True
                Me.Label66.Location = New System.Drawing.Point(28, 114)

                Me.dbPasswd.Visible = True
                Me.dbPasswd.Enabled = True
                Me.dbPasswd.Location = New System.Drawing.Point(112, 114)


            ' This layout is identical to the previous branch. Within this method the two
            ' file-database choices differ only in the code written to dbFileType: 1 here, 0
            ' there.
            Case "Access2007-(*.accd*)"


                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(1)
                '--------------------------------------------------

                Me.Label10.Visible = True
                Me.Label10.Text = "ファイル名"

                Me.defTable.Visible = True
                Me.defTable.Enabled = True

                Me.OpenFileDialog_OpenButton.Visible = True
                Me.OpenFileDialog_OpenButton.Enabled = True

                Me.defServerName.Visible = False
                Me.defServerName.Enabled = False

                Me.Label70.Visible = False

                Me.defDatabaseName.Visible = False
                Me.defDatabaseName.Enabled = False

                Me.Label1.Visible = True
                Me.Label1.Text = "テーブル名"
                Me.Label1.Location = New System.Drawing.Point(9, 148)
                Me.CTable.Location = New System.Drawing.Point(112, 144)

                Me.Label69.Visible = False

                Me.dbUserID.Visible = False
                Me.dbUserID.Enabled = False

                Me.Label66.Visible = True
                Me.Label66.Location = New System.Drawing.Point(28, 114)

                Me.dbPasswd.Visible = True
                Me.dbPasswd.Enabled = True
                Me.dbPasswd.Location = New System.Drawing.Point(112, 114)

            Case "Excel2000-2003(*.xl*)"

                ' The warning appears only when switching into this type from another one. For
                ' example, if dbFileType holds 0, the test 0 = 10 is false and the message shows;
                ' the code then becomes 10, so picking the same entry again skips the message. The
                ' check must stay ahead of the assignment below, or it would always see 10 and
                ' never warn. CDbl needs numeric text here, and an empty or non-numeric value
                ' raises InvalidCastException.
                If CDbl(Me.dbFileType.Text) = 10 Then
                    'そのままでOK。
                Else
                    ' The title comes from _AssemblyName. OK is the only button, so the result is
                    ' ignored and the layout change goes ahead whatever the user does.
                    MessageBox.Show("データベースソフトからエクスポートしたファイルなど一部のExcelファイルで、" & vbCrLf & _
                              "BitMailPROが接続した後にファイルが開けなくなる場合があります。" & vbCrLf & _
                              "Excelファイルをデータファイルとして使用するときは、念のため元のファイルのバックアップをお願いします。", _
                         _AssemblyName, _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Exclamation)
                End If

                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(10)
                '--------------------------------------------------

                Me.Label10.Visible = True
                Me.Label10.Text = "ファイル名"

                Me.defTable.Visible = True
                Me.defTable.Enabled = True

                Me.OpenFileDialog_OpenButton.Visible = True
                Me.OpenFileDialog_OpenButton.Enabled = True

                Me.defServerName.Visible = False
                Me.defServerName.Enabled = False

                Me.Label70.Visible = False

                Me.defDatabaseName.Visible = False
                Me.defDatabaseName.Enabled = False

                Me.Label1.Visible = True
                ' The spreadsheet layout hides the password row, so the worksheet name row moves
                ' up to y 114, the spot the password row takes in the file-database layout. Label1
                ' is placed level with CTable here instead of 4 pixels lower.
                Me.Label1.Text = "ワークシート名"
                Me.Label1.Location = New System.Drawing.Point(9, 114)
                Me.CTable.Location = New System.Drawing.Point(112, 114)

                Me.Label69.Visible = False

                Me.dbUserID.Visible = False
                Me.dbUserID.Enabled = False

                Me.Label66.Visible = False

                Me.dbPasswd.Visible = False
                Me.dbPasswd.Enabled = False

            Case "Excel2007-(*.xls*)"

                ' This is the same switch-in check as the other spreadsheet branch, tested against
                ' 11. Moving from code 10 to 11 still shows the warning, because the two codes
                ' differ.
                If CDbl(Me.dbFileType.Text) = 11 Then
                    'そのままでOK。
                Else
                    MessageBox.Show("データベースソフトからエクスポートしたファイルなど一部のExcelファイルで、" & vbCrLf & _
                              "BitMailPROが接続した後にファイルが開けなくなる場合があります。" & vbCrLf & _
                              "Excelファイルをデータファイルとして使用するときは、念のため元のファイルのバックアップをお願いします。", _
                         _AssemblyName, _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Exclamation)
                End If

                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(11)
                '--------------------------------------------------

                Me.Label10.Visible = True
                Me.Label10.Text = "ファイル名"

                Me.defTable.Visible = True
                Me.defTable.Enabled = True

                Me.OpenFileDialog_OpenButton.Visible = True
                Me.OpenFileDialog_OpenButton.Enabled = True

                Me.defServerName.Visible = False
                Me.defServerName.Enabled = False

                Me.Label70.Visible = False

                Me.defDatabaseName.Visible = False
                Me.defDatabaseName.Enabled = False

                Me.Label1.Visible = True
                Me.Label1.Text = "ワークシート名"
                Me.Label1.Location = New System.Drawing.Point(9, 114)
                Me.CTable.Location = New System.Drawing.Point(112, 114)

                Me.Label69.Visible = False

                Me.dbUserID.Visible = False
                Me.dbUserID.Enabled = False

                Me.Label66.Visible = False

                Me.dbPasswd.Visible = False
                Me.dbPasswd.Enabled = False

            Case "SQL Server(NT認証)"

                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(20)
                '--------------------------------------------------

                Me.Label10.Visible = True
                ' The server layouts replace the file path box and browse button with
                ' defServerName, and Label10 stays as the caption of that first row.
                Me.Label10.Text = "サーバー名"

                Me.defTable.Visible = False
                Me.defTable.Enabled = False

                Me.OpenFileDialog_OpenButton.Visible = False
                Me.OpenFileDialog_OpenButton.Enabled = False

                Me.defServerName.Visible = True
                Me.defServerName.Enabled = True

                Me.Label70.Visible = True
                Me.Label70.Text = "データベース名"
                ' This layout has no user ID or password rows, so the database name pair takes the
                ' left column at y 91, the row the other server layouts give to the password.
                Me.Label70.Location = New System.Drawing.Point(0, 91)

                Me.defDatabaseName.Visible = True
                Me.defDatabaseName.Enabled = True
                Me.defDatabaseName.Location = New System.Drawing.Point(112, 91)

                Me.Label1.Visible = True
                Me.Label1.Text = "テーブル名"
                Me.Label1.Location = New System.Drawing.Point(9, 125)
                Me.CTable.Location = New System.Drawing.Point(112, 121)

                Me.Label69.Visible = False

                Me.dbUserID.Visible = False
                Me.dbUserID.Enabled = False

                Me.Label66.Visible = False

                Me.dbPasswd.Visible = False
                Me.dbPasswd.Enabled = False

            Case "SQL Server(SQL Server認証)"

                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(21)
                '--------------------------------------------------

                Me.Label10.Visible = True
                Me.Label10.Text = "サーバー名"

                Me.defTable.Visible = False
                Me.defTable.Enabled = False

                Me.OpenFileDialog_OpenButton.Visible = False
                Me.OpenFileDialog_OpenButton.Enabled = False

                Me.defServerName.Visible = True
                Me.defServerName.Enabled = True

                Me.Label70.Visible = True
                Me.Label70.Text = "データベース名"
                ' With credentials shown, the database name pair moves to the right column at y 61
                ' (x 271 and 383). That leaves y 91 free for the password pair at x 265 and 349.
                Me.Label70.Location = New System.Drawing.Point(271, 61)

                Me.defDatabaseName.Visible = True
                Me.defDatabaseName.Enabled = True
                Me.defDatabaseName.Location = New System.Drawing.Point(383, 61)

                Me.Label1.Visible = True
                Me.Label1.Text = "テーブル名"
                Me.Label1.Location = New System.Drawing.Point(9, 125)
                Me.CTable.Location = New System.Drawing.Point(112, 121)

                Me.Label69.Visible = True

                ' This method only toggles Label69 and dbUserID; it never changes their positions.
                Me.dbUserID.Visible = True
                Me.dbUserID.Enabled = True

                Me.Label66.Visible = True
                Me.Label66.Location = New System.Drawing.Point(265, 91)

                Me.dbPasswd.Visible = True
                Me.dbPasswd.Enabled = True
                Me.dbPasswd.Location = New System.Drawing.Point(349, 91)

            Case "Oracle"


                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(30)
                '--------------------------------------------------

                Me.Label10.Visible = True
                ' Here the first row asks for a server alias, typed into the same defServerName
                ' box. No database name field is offered.
                Me.Label10.Text = "サーバー別名"

                Me.defTable.Visible = False
                Me.defTable.Enabled = False

                Me.OpenFileDialog_OpenButton.Visible = False
                Me.OpenFileDialog_OpenButton.Enabled = False

                Me.defServerName.Visible = True
                Me.defServerName.Enabled = True

                Me.Label70.Visible = False
                Me.Label70.Text = "データベース名"


                Me.defDatabaseName.Visible = False
                Me.defDatabaseName.Enabled = False

                Me.Label1.Visible = True
                Me.Label1.Text = "テーブル名"
                Me.Label1.Location = New System.Drawing.Point(9, 125)
                Me.CTable.Location = New System.Drawing.Point(112, 121)

                Me.Label69.Visible = True

                Me.dbUserID.Visible = True
                Me.dbUserID.Enabled = True

                Me.Label66.Visible = True
                Me.Label66.Location = New System.Drawing.Point(265, 91)

                Me.dbPasswd.Visible = True
                Me.dbPasswd.Enabled = True
                Me.dbPasswd.Location = New System.Drawing.Point(349, 91)

            Case "MySQL(ODBC)"

                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(40)
                '--------------------------------------------------

                Me.Label10.Visible = True
                ' This branch and the next share the previous branch's layout. They differ only in
                ' Label10's caption, here a data source name, and in the code written to
                ' dbFileType: 40 here, 50 in the next branch.
                Me.Label10.Text = "データソース名"

                Me.defTable.Visible = False
                Me.defTable.Enabled = False

                Me.OpenFileDialog_OpenButton.Visible = False
                Me.OpenFileDialog_OpenButton.Enabled = False

                Me.defServerName.Visible = True
                Me.defServerName.Enabled = True

                Me.Label70.Visible = False
                Me.Label70.Text = "データベース名"

                Me.defDatabaseName.Visible = False
                Me.defDatabaseName.Enabled = False

                Me.Label1.Visible = True
                Me.Label1.Text = "テーブル名"
                Me.Label1.Location = New System.Drawing.Point(9, 125)
                Me.CTable.Location = New System.Drawing.Point(112, 121)

                Me.Label69.Visible = True

                Me.dbUserID.Visible = True
                Me.dbUserID.Enabled = True

                Me.Label66.Visible = True
                Me.Label66.Location = New System.Drawing.Point(265, 91)

                Me.dbPasswd.Visible = True
                Me.dbPasswd.Enabled = True
                Me.dbPasswd.Location = New System.Drawing.Point(349, 91)

            Case "PostgreSQL(ODBC)"

                '--------------------------------------------------
                '最新DB機能用。
                Me.dbFileType.Text = CStr(50)
                '--------------------------------------------------

                Me.Label10.Visible = True
                ' This is the same layout as the previous branch; only code 50 sets it apart.
                Me.Label10.Text = "データソース名"

                Me.defTable.Visible = False
                Me.defTable.Enabled = False

                Me.OpenFileDialog_OpenButton.Visible = False
                Me.OpenFileDialog_OpenButton.Enabled = False

                Me.defServerName.Visible = True
                Me.defServerName.Enabled = True

                Me.Label70.Visible = False
                Me.Label70.Text = "データベース名"

                Me.defDatabaseName.Visible = False
                Me.defDatabaseName.Enabled = False

                Me.Label1.Visible = True
                Me.Label1.Text = "テーブル名"
                Me.Label1.Location = New System.Drawing.Point(9, 125)
                Me.CTable.Location = New System.Drawing.Point(112, 121)

                Me.Label69.Visible = True

                Me.dbUserID.Visible = True
                Me.dbUserID.Enabled = True

                Me.Label66.Visible = True
                Me.Label66.Location = New System.Drawing.Point(265, 91)

                Me.dbPasswd.Visible = True
                Me.dbPasswd.Enabled = True
                Me.dbPasswd.Location = New System.Drawing.Point(349, 91)

        End Select
    End Sub

    'データベース関係の設定項目削除
    Private Sub dbRelationItemsClear()
        ' Nothing is cleared unless the user answers Yes. Answering No leaves every field and the
        ' table text untouched.
        Dim dlgRes As DialogResult

        dlgRes = MessageBox.Show("データファイルに関係する設定項目もクリアしますか？", _
                                 _AssemblyName, _
                                 MessageBoxButtons.YesNo, _
                                 MessageBoxIcon.Question)

        If dlgRes = DialogResult.Yes Then
            ' All six connection inputs are blanked together, including the password and fields
            ' that setFConnectRule may have hidden. clearTableText runs after them, and only
            ' inside the Yes branch.
            Me.defTable.Text = ""
            Me.CTable.Text = ""
            Me.defServerName.Text = ""
            Me.defDatabaseName.Text = ""
            Me.dbUserID.Text = ""
            Me.dbPasswd.Text = ""


            '--------------------------------------------------
            '最新DB機能用。
            clearTableText()
            '--------------------------------------------------
        End If

    End Sub
#End Region

End Class
