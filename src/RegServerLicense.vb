''' <summary>
''' A dialog for entering a server serial in three text boxes, which checks it against a serial
''' derived from the registered group or user name and code number. On a match it saves the serial
''' to the registry, copies it into shared variables and enables the main form's menus and toolbar.
''' On load it fills the boxes from stored values, and on every close it calls TimerOn.
''' </summary>
Public Class RegServerLicense

	Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub

	'===============================================
	' キャンセルボタンクリック時の処理
	'-----------------------------------------------
	Private Sub CancelButton_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub

	'===============================================
	' OKボタンクリック時の処理
	'-----------------------------------------------
	Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
		Dim sSerialKey4 As String
		Dim sSerialKey5 As String
		Dim sSerialKey6 As String
		Dim sSerialKey As Object

		sSerialKey4 = Me.KeyNum4.Text
		sSerialKey5 = Me.KeyNum5.Text
		sSerialKey6 = Me.KeyNum6.Text

		' The three parts are joined with no separator, so five, five and eight characters give an
		' 18-character key to compare.
		sSerialKey = sSerialKey4 & sSerialKey5 & sSerialKey6
		' The group name takes precedence, and the user name is used only when the group name is
		' empty.
		If Len(RegGroupName) = 0 Then
			SerialCode = Serial_Formation(RegUserName, RegCodeNumber, 2)
		Else
			SerialCode = Serial_Formation(RegGroupName, RegCodeNumber, 2)
		End If

		If SerialCode = sSerialKey Then
			MessageBox.Show("サーバーシリアルを登録します。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
			'レジストリに登録する
			ClassRegistry.setSerialServerValue(RegUserName, RegGroupName, RegCodeNumber, sSerialKey4, sSerialKey5, sSerialKey6)
			'変数をセットする
			RegSerialKey4 = sSerialKey4
			' These shared values are kept in step with what was just written to the registry, so
			' later reads in this session match it.
			RegSerialKey5 = sSerialKey5
			RegSerialKey6 = sSerialKey6
			'メニューのボタン表示を変更する
			FBase.mnuRegKey.Enabled = False
			FBase.mnuRegClear.Enabled = True
			'
			' モード変更
			ModeFlag = 1
			FBase.mnuFile.Enabled = True
			FBase.mnuSend.Enabled = True
			FBase.mnuEstablish.Enabled = True
			FBase.mnuTool.Enabled = True
			FBase.mnuLog.Enabled = True
			FBase.ToolStrip1.Enabled = True
		Else
			MessageBox.Show("サーバーシリアルを登録することができません。" & vbCrLf & "サーバーシリアルおよび登録したユーザー情報を確認してください。", _
			   _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			' On a mismatch nothing is saved and the dialog stays open so the keys can be
			' corrected.
			Exit Sub
		End If
		Me.Close()

	End Sub

	'===============================================
	' フォームのクローズ時の処理
	'-----------------------------------------------
	Private Sub RegServerLicense_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' This runs however the form closes: Cancel, a successful OK, or the window's close box.
		Call TimerOn()
	End Sub

	'===============================================
	' フォームが読み込まれた時の処理
	'-----------------------------------------------
	Private Sub RegServerLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			'レジストリから値を読み込む
			Call ClassRegistry.getSerialServerValue()
			'設定した値でフォームを初期化する
			KeyNum4.Text = RegSerialKey4
			KeyNum5.Text = RegSerialKey5
			KeyNum6.Text = RegSerialKey6

		Catch ex As Exception
			' If loading fails, the boxes are simply left empty and no error is shown.
			KeyNum4.Text = ""
			KeyNum5.Text = ""
			KeyNum6.Text = ""
		End Try

	End Sub


	Private Sub KeyNum4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyNum4.TextChanged
		' Once the fifth character is typed, focus moves to the next box.
		If KeyNum4.Text.Length >= 5 Then
			KeyNum5.Focus()
		End If
	End Sub

	Private Sub KeyNum5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyNum5.TextChanged
		If KeyNum5.Text.Length >= 5 Then
			KeyNum6.Focus()
		End If
	End Sub

	Private Sub KeyNum6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyNum6.TextChanged
		' The last part is eight characters long, and reaching that length moves focus to OK.
		If KeyNum6.Text.Length >= 8 Then
			OkButton.Focus()
		End If
	End Sub


End Class
