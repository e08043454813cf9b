Partial Class FConnectRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ID保存: stores the Microsoft single-tenant tenant ID in the provider-3 authorize URL and the
    ''' client ID in its client_id parameter (sysPRO.nbs), which ShowTanentInfo reads back.
    ''' </summary>
    Private Sub btnSaveMicrosoftSingle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveMicrosoftSingle.Click
        ' The same 36-character check as btnGetAuthorizeCode_Click.
        If Not txtTenantID.Text.Trim.Length = 36 Or Not txtClientID.Text.Trim.Length = 36 Then
            Windows.Forms.MessageBox.Show("有効なテナントID、クライアントIDを入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If UpdateMicrosoftSingleAuthorizeURL(txtTenantID.Text.Trim) And UpdateMicrosoftSingleAuthParam(txtClientID.Text.Trim) Then
            Windows.Forms.MessageBox.Show("テナントID、クライアントIDを保存しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Windows.Forms.MessageBox.Show("テナントID、クライアントIDの保存時にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
