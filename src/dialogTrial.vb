''' <summary>
''' Displays how many trial days remain when the dialog loads, and lets the user open the order page
''' in the default browser from either an order button or a clickable label. The OK button returns
''' DialogResult.OK to the caller of the dialog.
''' </summary>
Public Class DialogTrial

    'OK button でダイアログを戻して閉じる
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub DialogTrial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Day As String
        ' Days is the whole-day part of the TimeSpan, truncated toward zero, so a limit 3.6 days
        ' away shows 3. A limit already past gives zero or a negative number.
        Day = ClassRegistry.getTrialLimitValue.Subtract(Now).Days
        Label1.Text = "試用期限は、あと" + Day + "日です。"
    End Sub

    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '||
    '|| BitMailPRO注文フォームボタン処理
    '||
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    Private Sub OrderButton_Click(sender As Object, e As EventArgs) Handles OrderButton.Click
        Try
            ' If the browser cannot be started, the exception is swallowed and the click has no
            ' visible effect.
            System.Diagnostics.Process.Start("http://www.vendor.example/software/order.html")
        Catch ex As Exception
        End Try
        Return
    End Sub
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '||
    '|| ラベル文字クリック処理
    '||
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    Private Sub OrderURL_Click(sender As Object, e As EventArgs) Handles OrderURL.Click
        Try
            ' Opens the same address as the order button, so the two must be changed together.
            System.Diagnostics.Process.Start("http://www.vendor.example/software/order.html")
        Catch ex As Exception
        End Try
        Return
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub
End Class
