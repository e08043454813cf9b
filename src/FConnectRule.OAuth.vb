' Drives the OAuth setup on the connection-rule form: the user picks a provider, opens its
' authorize page in the default browser, pastes back the returned code and exchanges it for a
' token. The authorize URL is built from the endpoint row and parameter rows returned by
' GetEndPointURL and GetEndPointParameter. When Option18 is checked and provider index 2 is
' chosen, the tenant and client IDs typed on the form replace the stored URL and client_id. The
' token step hands the extracted code to GetToken through the shared strAuthorizeCode field.
' Changing the provider toggles which controls are usable and rearranges the panels.
Partial Class FConnectRule
    Inherits System.Windows.Forms.Form

    Private Sub btnGetAuthorizeCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetAuthorizeCode.Click
        Try
            ' True only when Option18 is checked and provider index 2 is selected; only then are
            ' the tenant and client boxes validated and used.
            Dim blnMSSingle As Object = (Option18.Checked And isMicrosoftSingleSelected)
            If blnMSSingle Then
                If txtTenantID.Text.Trim.Length = 0 Or txtClientID.Text.Trim.Length = 0 Then
                    Windows.Forms.MessageBox.Show("テナントID、クライアントIDが入力されていません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Both IDs must be exactly 36 characters after trimming, otherwise nothing is
                ' opened.
                If Not txtTenantID.Text.Trim.Length = 36 Or Not txtClientID.Text.Trim.Length = 36 Then
                    Windows.Forms.MessageBox.Show("有効なテナントID、クライアントIDを入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            txtAuthorizeCode.Text = ""

            ' The provider code is stored in the shared field before the endpoint lookups below.
            strOAuthProviderCode = cmbOAuthProvider.SelectedValue

            Dim dt As New DataTable
            dt = GetEndPointURL("authorize")

            ' With no table, the handler quietly does nothing and no browser opens.
            If IsNothing(dt) Then Exit Sub
            Dim EndPoint As String = ""
            Dim EndPointID As String = ""
            ' If several rows come back, the last row's URL and ID win.
            For Each dr As DataRow In dt.Rows
                EndPoint = dr.Item("URL").ToString
                EndPointID = dr.Item("ID").ToString
            Next
            If blnMSSingle Then
                ' The stored URL is discarded and a tenant-specific one is built as prefix,
                ' trimmed tenant ID, suffix.
                EndPoint = GmailUtil.MSSinglePrefix + txtTenantID.Text.Trim + GmailUtil.MSSingleSuffix
            End If

            dt.Clear()
            dt = GetEndPointParameter(CInt(EndPointID))
            Dim param As String = ""
            For Each dr As DataRow In dt.Rows
                ' Only the client_id value is taken from the form; every other parameter keeps its
                ' stored value.
                If dr.Item("ParamName") = "client_id" And blnMSSingle Then
                    param += "&" + dr.Item("ParamName").ToString + "=" + txtClientID.Text.Trim
                Else
                    param += "&" + dr.Item("ParamName").ToString + "=" + dr.Item("ParamValue").ToString
                End If
            Next
            ' Drops the leading "&": rows a=1 and b=2 build "&a=1&b=2", which becomes "a=1&b=2".
            ' With no rows the query is empty.
            param = Mid(param, 2)

            EndPoint = EndPoint + "?" + param

            ' 規定のブラウザでURLを開く
            Dim psi As New ProcessStartInfo With {
                    .FileName = EndPoint,
                    .UseShellExecute = True
                }
            System.Diagnostics.Process.Start(psi)

        Catch exp As Exception
            Windows.Forms.MessageBox.Show("認可コードの取得時にエラーが発生しました。" + vbCrLf + exp.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnGetToken_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetToken.Click
        Try
            Dim resMessage As String = ""
            Dim msgType As String = ""

            If txtAuthorizeCode.Text = "" Then
                Windows.Forms.MessageBox.Show("認可コードが入力されていません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            msgType = "token"
            lblTokenYMD.Text = ""
            txtRefreshToken.Text = ""

            strOAuthProviderCode = cmbOAuthProvider.SelectedValue
            Dim st As String = txtAuthorizeCode.Text
            Dim I1 As Integer = InStr(st.ToLower, "code=")
            Dim I2 As Integer
            If I1 Then
                st = Mid(txtAuthorizeCode.Text, I1 + 5)
                I2 = InStr(st, "&")
                If I2 Then st = Mid(st, 1, I2 - 1)
            End If
            strAuthorizeCode = st

            Dim rc = GetToken(msgType)
            ' Only -1 counts as failure. On success the date and the shared strRefreshToken field
            ' are shown.
            If rc <> -1 Then
                strTokenYMD = DateTime.Now.ToString("yyyy/MM/dd")
                lblTokenYMD.Text = strTokenYMD
                txtRefreshToken.Text = strRefreshToken
                Windows.Forms.MessageBox.Show("トークンを発行しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Windows.Forms.MessageBox.Show("トークンが発行されませんでした。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch exp As Exception
            Windows.Forms.MessageBox.Show("トークンの発行時にエラーが発生しました。" + vbCrLf + exp.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checking sets AuthSystem to "4", disables the password and connection-SSL controls, and
    ''' leaves SSL-on-send enabled but unchecked. Unchecking only hides PanelOAuth and clears the
    ''' flag; the other controls keep their state.
    ''' </summary>
    Private Sub Option18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option18.CheckedChanged
        If Option18.Checked = True Then
            AuthSystem.Text = CStr(4)
            SmtpPassword.Enabled = False
            SSLConn.Enabled = False
            SSLConn.Checked = False       'ユーザーの選択項目　ＳＳＬ                              '0:使用しない  1:使用する
            SSLSend.Enabled = True
            SSLSend.Checked = False  'ユーザーの選択項目　ＳＳＬ                              '0:使用しない  1:使用する
            blnOAuthConnect = True
        Else
            PanelOAuth.Visible = False
            blnOAuthConnect = False
        End If

    End Sub

    Private Sub CmbOAuthProvider_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbOAuthProvider.SelectedIndexChanged
        Dim selectedIndex As Integer = cmbOAuthProvider.SelectedIndex
        ' Index 0 enables only account verification. Other providers use the manual authorize-code
        ' and token steps.
        Dim isGoogleSelectedVal As Object = (selectedIndex = 0)
        btnAccountVerify.Enabled = isGoogleSelectedVal
        btnGetAuthorizeCode.Enabled = Not isGoogleSelectedVal
        txtAuthorizeCode.Enabled = Not isGoogleSelectedVal
        ' Both boxes take their back colour from the authorize-code box's enabled state, so they
        ' grey out together.
        txtAuthorizeCode.BackColor = DirectCast(IIf(txtAuthorizeCode.Enabled, SystemColors.Window, SystemColors.Control), Color)
        txtRefreshToken.BackColor = DirectCast(IIf(txtAuthorizeCode.Enabled, SystemColors.Window, SystemColors.Control), Color)
        btnGetToken.Enabled = Not isGoogleSelectedVal
        txtRefreshToken.Enabled = Not isGoogleSelectedVal

        If isMicrosoftSingleSelected() Then
            MoveForMicrosoftSingle()
            ShowTanentInfo()
        Else
            RestoreToDefault()
        End If
    End Sub

    Public Function isMicrosoftSingleSelected() As Boolean
        Return cmbOAuthProvider.SelectedIndex = 2
    End Function

    Public Function isGoogleSelected() As Boolean
        Return cmbOAuthProvider.SelectedIndex = 0
    End Function

    ''' <summary>
    ''' Overwrites anything typed in the tenant and client boxes with the stored values.
    ''' </summary>
    Private Sub ShowTanentInfo()
        txtTenantID.Text = GetMicrosoftSingleTenantId()
        txtClientID.Text = GetMicrosoftSingleAuthParam()
    End Sub

    Private Sub MoveForMicrosoftSingle()
        Panel4.Location = New Point(0, 49)
        Panel3.Location = New Point(0, 151)
        btnGetAuthorizeCode.Location = New Point(380, 109)
        btnGetAuthorizeCode.BringToFront()
        Panel4.Visible = True
    End Sub

    Private Sub RestoreToDefault()
        Panel3.Location = New Point(0, 49)
        ' Panel4 is hidden, not moved back, so its position stays as set for index 2.
        btnGetAuthorizeCode.Location = New Point(507, 5)
        Panel4.Visible = False
    End Sub

End Class
