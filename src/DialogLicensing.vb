''' <summary>
''' 使用許諾。Licensing が 1 でない間、起動時に表示される。
''' 同意すると Licensing を記録して起動を続け、同意しない場合はプログラムを終了する。
''' </summary>
Public Class DialogLicensing

    '同意する
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ClassRegistry.setLicensingValue()
        ' DialogResult must be OK before Close, because FormClosed ends the program for any other
        ' result.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    '同意しない
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' 同意せずに閉じた場合(×ボタンを含む)はプログラムを終了する。
    ''' </summary>
    Private Sub DialogLicensing_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' End halts the process at once, without running Dispose or the closing events of other
        ' forms.
        If Me.DialogResult <> DialogResult.OK Then
            End
        End If
    End Sub

End Class
