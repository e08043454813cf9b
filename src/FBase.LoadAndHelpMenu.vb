Partial Class FBase

    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '||
    '|| 起動時処理（送信設定リスト・登録情報・試用期限・ウィンドウ位置）
    '||
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    Private Sub FBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The send-setting list is loaded first, then logs older than the configured day counts
        ' are pruned. This pruning happens on every start, before any license or trial check.
        Call getSelectRuleItem()
        Call LogDeleteByRule()

        '試用開始の判定用（sendMail が参照する）
        Call ClassRegistry.getStateValue()

        '登録情報
        Call ClassRegistry.getMasterValue()
        ' Both flags start at 0, so any comparison below that fails leaves the program in the
        ' unregistered state.
        Call ClassRegistry.getSerialValue(1)
        Call ClassRegistry.getSerialValue(3)
        ModeFlag = 0
        SpModeFlag = 0
        If Len(RegUserName) > 0 And Len(RegSerialKey1 & RegSerialKey2 & RegSerialKey3) > 0 Then
            ' The expected key comes from Serial_Formation with kind 1. It uses the group name
            ' when one is set and otherwise the user name, plus RegCodeNumber. The three stored
            ' parts are joined and compared as one string, so splitting them differently does not
            ' matter as long as the joined text matches.
            If RegSerialKey1 & RegSerialKey2 & RegSerialKey3 = Serial_Formation(IIf(Len(RegGroupName) = 0, RegUserName, RegGroupName), RegCodeNumber, 1) Then ModeFlag = 1
        End If
        ' Special mode needs a group name and never falls back to the user name. It uses kind 3
        ' and keys 7 to 9, and it is checked whether or not the normal key matched.
        If Len(RegGroupName) > 0 And Len(RegSerialKey7 & RegSerialKey8 & RegSerialKey9) > 0 Then
            If RegSerialKey7 & RegSerialKey8 & RegSerialKey9 = Serial_Formation(RegGroupName, RegCodeNumber, 3) Then SpModeFlag = 1
        End If
        ' The server license is tried only when the normal key failed and WinOs contains "Server"
        ' after its first character. It can still set ModeFlag to 1, using keys 4 to 6 and kind 2.
        If ModeFlag = 0 And WinOs.IndexOf("Server") > 0 Then
            'サーバーライセンス
            Call ClassRegistry.getSerialServerValue2()
            Call ClassRegistry.getSerialServerValue()
            If Len(RegUserName) > 0 And Len(RegSerialKey4 & RegSerialKey5 & RegSerialKey6) > 0 Then
                If RegSerialKey4 & RegSerialKey5 & RegSerialKey6 = Serial_Formation(IIf(Len(RegGroupName) = 0, RegUserName, RegGroupName), RegCodeNumber, 2) Then ModeFlag = 1
            End If
        End If
        ' Menu states read ModeFlag, so this call has to come after every license check.
        Call setRegMenu()

        '試用期限
        If ModeFlag = 0 And ClassRegistry.get3378Value() = 1 Then
            ' The trial is checked only while unregistered and when get3378Value returns 1. If the
            ' limit has passed, the menus and toolbar are locked and Timer1 is stopped before the
            ' end dialog, so no reserved send runs. Otherwise only the trial dialog is shown.
            If ClassRegistry.getTrialLimitValue() < Now Then
                Call setUseMenu(False)
                TimerOffMe()
                DialogTrialEnd.StartPosition = FormStartPosition.CenterScreen
                DialogTrialEnd.ShowDialog()
            Else
                DialogTrial.StartPosition = FormStartPosition.CenterScreen
                DialogTrial.ShowDialog()
            End If
        End If

        'ウィンドウ位置（終了時に保存した "状態,X,Y,幅,高さ"）
        Dim strPos As String = ClassRegistry.getWindowPos()
        ' An empty string means nothing was saved, so the form keeps its designer position. The
        ' saved text is "state,X,Y,width,height". A part that is not numeric makes CInt throw.
        If strPos <> "" Then
            Dim pos() As String = strPos.Split(","c)
            ' Bounds are applied only for a saved Normal state. For Maximized, only WindowState is
            ' set, so the form keeps its default bounds to restore to.
            If CInt(pos(0)) = FormWindowState.Normal Then
                Me.Location = New Point(CInt(pos(1)), CInt(pos(2)))
                Me.Size = New Size(CInt(pos(3)), CInt(pos(4)))
            End If
            Me.WindowState = CInt(pos(0))
        End If

    End Sub

    '登録状態によるメニュー設定
    Private Sub setRegMenu()
        mnuTool.Visible = True
        ' A key can be entered only while unregistered and after a user name exists. Clear and
        ' special key need registration, and server key also needs a server OS.
        mnuRegKey.Enabled = (ModeFlag = 0 And Len(RegUserName) > 0)
        mnuRegClear.Enabled = (ModeFlag = 1)
        mnuRegServerKey.Enabled = (ModeFlag = 1 And WinOs.IndexOf("Server") > 0)
        mnuRegSpecialKey.Enabled = (ModeFlag = 1)
    End Sub

    '使用可能メニュー設定（試用期限切れで使用不可）
    Private Sub setUseMenu(ByVal flag As Boolean)
        mnuFile.Enabled = flag
        mnuSend.Enabled = flag
        mnuEstablish.Enabled = flag
        mnuTool.Enabled = flag
        mnuLog.Enabled = flag
        ToolStrip1.Enabled = flag
    End Sub

    Private Sub mnuRegUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegUser.Click
        ' Each of these dialog handlers calls TimerOff before its modal dialog and does not call
        ' TimerOn afterwards.
        TimerOff()
        RegUser.ShowDialog()
    End Sub

    Private Sub mnuRegKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegKey.Click
        TimerOff()
        RegLicense.ShowDialog()
    End Sub

    Private Sub mnuRegServerKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegServerKey.Click
        TimerOff()
        RegServerLicense.ShowDialog()
    End Sub

    Private Sub mnuRegSpecialKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegSpecialKey.Click
        TimerOff()
        RegSpecialLicense.ShowDialog()
    End Sub

    '登録情報クリア
    Private Sub mnuRegClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegClear.Click
        ' Cancel leaves the registry, the variables and the menus unchanged.
        If MessageBox.Show("登録情報をクリアします。よろしいですか？", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then Exit Sub
        Call RegistDelete()
        ' The in-memory values and flags are reset too, so the menus match the cleared registry
        ' without a restart.
        RegUserName = "" : RegGroupName = "" : RegCodeNumber = ""
        RegSerialKey1 = "" : RegSerialKey2 = "" : RegSerialKey3 = ""
        RegSerialKey7 = "" : RegSerialKey8 = "" : RegSerialKey9 = ""
        ModeFlag = 0
        SpModeFlag = 0
        Call setRegMenu()
        ' Clearing can leave an expired trial. In that case the menus are locked at once, as at
        ' startup.
        If ClassRegistry.get3378Value() = 1 And ClassRegistry.getTrialLimitValue() < Now Then Call setUseMenu(False)
    End Sub

    Private Sub mnuVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVersion.Click
        TimerOff()
        AboutVersion.ShowDialog()
    End Sub

    'ヘルプファイル（プログラムフォルダ）
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        Try
            ' The help HTML file in the program folder is opened by the shell. Any failure is
            ' shown with the exception message.
            System.Diagnostics.Process.Start(prgDirName & "\BitMailPRO9.html")
        Catch ex As Exception
            MessageBox.Show("ヘルプファイルを開くことができません。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The Support and Home menu items open the same site. Failures are ignored without a message.
    ''' </summary>
    Private Sub mnuSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSupport.Click, mnuHome.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

End Class
