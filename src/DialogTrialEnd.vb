''' <summary>
''' Ends-of-trial dialog: OK closes it with an OK result, Cancel terminates the application, and
''' both order controls try to open the ordering page in the default browser.
''' </summary>
Public Class DialogTrialEnd
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
        End
    End Sub

    Private Sub DialogTrialEnd_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub OrderButton_Click(sender As System.Object, e As System.EventArgs) Handles OrderButton.Click
        ' Any failure to start the browser is swallowed, so the dialog stays open.
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/software/order.html")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OrderURL_Click(sender As System.Object, e As System.EventArgs) Handles OrderURL.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/software/order.html")
        Catch ex As Exception
        End Try
    End Sub

End Class
