' Registers a special (SP) license from a serial key typed in three parts. The key is accepted
' only when the joined parts equal the serial that Serial_Formation builds from the registered
' group name and code number. On a match the key is saved through ClassRegistry and copied into
' the shared RegSerialKey fields, SpModeFlag is set to 1, and two options on FConnectRule are
' shown.
Option Strict Off
Option Explicit On

Public Class RegSpecialLicense
    Inherits System.Windows.Forms.Form

    Private Sub CancelButton_Renamed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Close()
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Dim SerialKey7 As String
        Dim SerialKey8 As String
        Dim SerialKey9 As String
        SerialKey7 = KeyNum7.Text
        SerialKey8 = KeyNum8.Text
        SerialKey9 = KeyNum9.Text
        ' The parts are joined with no separator, so only the combined text must match the
        ' generated serial, not how it is split across the boxes.
        Dim TestSerialKey As Object = SerialKey7 & SerialKey8 & SerialKey9
        ' An empty group name means individual registration, which is refused before any serial is
        ' generated.
        If RegGroupName.Length = 0 Then
            MessageBox.Show("個人登録ではSPライセンスを登録できません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            SerialCode = Serial_Formation(RegGroupName, RegCodeNumber, 3)    '連番からシリアル価番生成
            If SerialCode = TestSerialKey Then
                MessageBox.Show("シリアル番号を登録します。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ClassRegistry.setSerialValue(SerialKey7, SerialKey8, SerialKey9, 3)
                RegSerialKey7 = SerialKey7
                RegSerialKey8 = SerialKey8
                RegSerialKey9 = SerialKey9
                SpModeFlag = 1
                FConnectRule.SmtpOmit.Visible = True
                FConnectRule.SenderChange.Visible = True
            Else
                ' On a mismatch SpModeFlag is reset to 0 and Exit Sub keeps the dialog open so the
                ' user can retry.
                MessageBox.Show("シリアル番号を登録することができません。" & vbCrLf & _
                                "シリアル番号および登録したユーザー情報を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                SpModeFlag = 0
                Exit Sub
            End If
            Me.Close()
        End If
    End Sub

    Private Sub RegSpecialLicense_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close, whether by Cancel, a successful OK or the window frame.
        TimerOn()
    End Sub

    Private Sub KeyNum7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyNum7.TextChanged
        ' Focus moves on once 5 characters are typed; the third box waits for 8.
        If KeyNum7.Text.Length >= 5 Then
            KeyNum8.Focus()
        End If
    End Sub

    Private Sub KeyNum8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyNum8.TextChanged
        If KeyNum8.Text.Length >= 5 Then
            KeyNum9.Focus()
        End If
    End Sub

    Private Sub KeyNum9_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyNum9.TextChanged
        If KeyNum9.Text.Length >= 8 Then
            OkButton.Focus()
        End If
    End Sub

    Private Sub RegSpecialLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' getSerialValue is expected to fill the shared RegSerialKey fields; any exception
            ' leaves all three boxes empty.
            ClassRegistry.getSerialValue(1)
            KeyNum7.Text = RegSerialKey7
            KeyNum8.Text = RegSerialKey8
            KeyNum9.Text = RegSerialKey9
        Catch ex As Exception
            KeyNum7.Text = ""
            KeyNum8.Text = ""
            KeyNum9.Text = ""
        End Try
    End Sub
End Class
