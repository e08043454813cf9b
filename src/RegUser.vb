' Edits the registered user name, group and four-character code, checking the input and then
' writing it through ClassRegistry and into the shared RegUserName, RegGroupName and RegCodeNumber
' variables. Load fills the text boxes from those shared values. OK branches on ModeFlag, and
' changing a saved identity clears the serial keys. Every way of closing the form ends in
' FormClosed, which calls TimerOn.
Imports Microsoft.Win32

Friend Class RegUser : Inherits System.Windows.Forms.Form
	
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		' Closing here still raises FormClosed, so TimerOn runs on cancel too.
		Me.Close()
	End Sub
	
    Private Sub RegUser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		'データが存在しない場合の初期値を設定
		RegistrationName.Text = RegUserName
		RegistrationGroup.Text = RegGroupName
		RegistrationCode.Text = RegCodeNumber
		
	End Sub
	
    Private Sub RegUser_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		'終了時処理タイマーON
		Call TimerOn()
		
	End Sub
	
    Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
		
		'レジストリ情報設定
		Dim UserName As String = RegistrationName.Text
		Dim GroupName As String = RegistrationGroup.Text
		Dim CodeNumber As String = RegistrationCode.Text
		
		'チェック
		'ユーザー名チェック
		If Len(Trim(UserName)) = 0 Then
			MessageBox.Show("ユーザー名が入力されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		'暗証番号チェック
		If Len(Trim(CodeNumber)) = 0 Then
			MessageBox.Show("暗証番号が入力されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		' The length test trims the text but the untrimmed text is stored, so " 1234 " passes and
		' is saved with its spaces, while "123" and "12345" are rejected.
		If Not Len(Trim(CodeNumber)) = 4 Then
			MessageBox.Show("入力された暗証番号が正しくありません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		' When ModeFlag is 0, values are written without asking; any other value compares them
		' against the current registration first.
		If ModeFlag = 0 Then
			'新規モード
			Call ClassRegistry.setMasterValue(UserName, GroupName, CodeNumber)
			'メモリにも保存
			RegUserName = UserName
			RegGroupName = GroupName
			RegCodeNumber = CodeNumber
            FBase.mnuRegKey.Enabled = True '通常キーを使用可能とする
			'WindowsXP対応追加
			If ClassRegistry.get3378Value = 1 Then
				'Primary, Settingキー以下の全ての値を無効化
				Call ClassRegistry.setStateValue()
			Else
				' The primary state is recorded and the restart message shown only when
				' get3378Value is not 1 and chkStateValue returns -1.
				If ClassRegistry.chkStateValue = -1 Then
					'Primary, Settingキーに無効化を記録し、再起動を促す
					Call ClassRegistry.setPrimaryStateValue()
					MessageBox.Show("BitMailPROを再起動してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
				End If
			End If
			
		Else
			'上書きモード
			'登録されている情報と、ユーザー名と暗証番号が一致している場合は、
			'シリアル番号を破棄せずに上書き
            If RegUserName = UserName And RegCodeNumber = CodeNumber Then
                ' Only user name and code are compared, so changing just the group name keeps the
                ' serial keys.
                Call ClassRegistry.setMasterValue(UserName, GroupName, CodeNumber)
                'メモリにも保存
                RegUserName = UserName
                RegGroupName = GroupName
                RegCodeNumber = CodeNumber
            Else
                Dim Ret As DialogResult = MessageBox.Show("登録済のユーザー情報を変更する場合、" & _
                                                     "新たにシリアル番号を取得しなければなりません。" & _
                                                     vbCrLf & _
                                                     "また、シリアル番号を登録するまでの間、機能制限のある試用モードとなります。" & _
                                                     vbCrLf & _
                                                     "よろしいですか？", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                ' Cancel is an empty case: nothing is saved, yet execution still reaches Me.Close
                ' below.
                Select Case Ret
                    Case System.Windows.Forms.DialogResult.Cancel
                    Case Else
                        Call ClassRegistry.setMasterValue(UserName, GroupName, CodeNumber)
                        'メモリにも保存
                        RegUserName = UserName
                        RegGroupName = GroupName
                        RegCodeNumber = CodeNumber
                        '著作権ライセンス関連
                        Call ClassRegistry.delSerialValue()
                        ' The in-memory serial keys are blanked to match the deleted registry
                        ' values.
                        RegSerialKey1 = ""
                        RegSerialKey2 = ""
                        RegSerialKey3 = ""
                        FBase.mnuRegKey.Enabled = True      '通常キーを使用可能とする
                        ' IndexOf returns -1 when WinOs lacks "Server", so the server key menu
                        ' then stays as it was.
                        If WinOs.IndexOf("Server") > 0 Then
                            FBase.mnuRegServerKey.Enabled = True
                        End If
                        FBase.mnuRegSpecialKey.Enabled = True
                        ' Resetting ModeFlag to 0 sends the next OK down the new-registration
                        ' path.
                        ModeFlag = 0
                        'ユーザー情報更新の場合も、起動時に試用期間の登録処理を行っているため、ここでは無し
                End Select
            End If
        End If
		
		'ウィンドウを閉じる
		Me.Close()
		
	End Sub
	
End Class
