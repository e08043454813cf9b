' Dialog that takes a three-part serial number and checks it against one built by Serial_Formation
' from the registered group name, or the user name when no group is set. A valid serial is saved,
' and the main form's menus and toolbar are unlocked. When the form loads, the boxes are filled
' from getSerialValue, or left empty if that throws. Typing moves the focus forward once a box
' holds 5, 5 and then 8 characters. Every close calls TimerOn.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class RegLicense
    Inherits System.Windows.Forms.Form


    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs however the form closes, including Cancel and after a successful registration.
    ''' </summary>
    Private Sub RegLicense_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call TimerOn()

    End Sub


    Private Sub KeyNum1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KeyNum1.TextChanged
        ' The test is "less than", so pasting six or more characters also moves the focus on.
        If KeyNum1.Text.Length < 5 Then Exit Sub

        KeyNum2.Focus()
    End Sub

    Private Sub KeyNum2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KeyNum2.TextChanged
        If KeyNum2.Text.Length < 5 Then Exit Sub

        KeyNum3.Focus()
    End Sub

    Private Sub KeyNum3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KeyNum3.TextChanged
        If KeyNum3.Text.Length < 8 Then Exit Sub

        OkButton.Focus()
    End Sub

    Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click

        Dim serialno1, serialno2, serialno3, serialno As String
        Dim msg As String

        serialno1 = KeyNum1.Text
        serialno2 = KeyNum2.Text
        serialno3 = KeyNum3.Text
        serialno = serialno1 & serialno2 & serialno3

        If Len(RegGroupName) = 0 Then
            SerialCode = Serial_Formation(RegUserName, RegCodeNumber, 1)
        Else
            SerialCode = Serial_Formation(RegGroupName, RegCodeNumber, 1)
        End If

        ' The DishonestCheck test runs before the comparison with SerialCode, so a flagged serial
        ' is rejected even if it would match.
        If DishonestCheck(serialno1 & serialno2 & serialno3) = 1 Then
            Call RegistDelete()
            Call setTrialLimitYesterday()
            msg = getUserName() & "殿" & vbCrLf & vbCrLf _
                & "入力されたライセンス情報は不正なものです。直ちに使用を中止しプログラムを完全に削除してください。" & vbCrLf _
                & "使用する場合は正規の手続きでライセンスを入手してください。" & vbCrLf _
                & "尚、不正な状態が続く場合は、法的な手続きをとることになります。"
            MessageBox.Show(msg, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' For example, boxes holding "12345", "67890" and "ABCDEFGH" succeed only if SerialCode is
        ' exactly "1234567890ABCDEFGH".
        If SerialCode = serialno Then
            MessageBox.Show("シリアル番号を登録します。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call setSerialValue(serialno1, serialno2, serialno3, 1)
            ' These shared keys are what RemoteComputerCheck compares other computers' registry
            ' serials against.
            RegSerialKey1 = serialno1
            RegSerialKey2 = serialno2
            RegSerialKey3 = serialno3
            FBase.mnuRegKey.Enabled = False
            FBase.mnuRegClear.Enabled = True
            ModeFlag = 1
            Call setStateValue()
            FBase.mnuFile.Enabled = True
            FBase.mnuSend.Enabled = True
            FBase.mnuEstablish.Enabled = True
            FBase.mnuTool.Enabled = True
            FBase.mnuLog.Enabled = True
            FBase.ToolStrip1.Enabled = True
            ' IndexOf must be greater than 0, so "Server" counts only when it is not at the very
            ' start of WinOs.
            If WinOs.IndexOf("Server") > 0 Then FBase.mnuRegServerKey.Enabled = True
            FBase.mnuRegSpecialKey.Enabled = True
        Else
            MessageBox.Show("シリアル番号を登録することができません。" & vbCrLf & "シリアル番号および登録したユーザー情報を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Leaving without closing keeps the dialog open so the user can correct the entry.
            Exit Sub
        End If

        Me.Close()

    End Sub

    Private Sub RegLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初期設定ファイルが無い場合、空白としておく。
        Try
            Call getSerialValue(1)
            KeyNum1.Text = RegSerialKey1
            KeyNum2.Text = RegSerialKey2
            KeyNum3.Text = RegSerialKey3
        Catch ex As Exception
            KeyNum1.Text = ""
            KeyNum2.Text = ""
            KeyNum3.Text = ""
        End Try
    End Sub
End Class
