Imports System.IO
Imports System.Net
Imports BitMailPRO9

''' <summary>
''' OAuth sign-in for SMTP (AuthSystem 4) against the sign-in stand-in (stubs/SignIn), to which the
''' program's sysPRO.nbs is pointed: a token from the redirect address pasted into 送信設定, the
''' access token refreshed during a send, and an access token that the SMTP server refuses.
''' </summary>
Public Class OAuthTests

    Private Shared ReadOnly RegFile As String = Path.Combine(TestData.DataFolder(), "regPRO.nbs")

    Private Shared Sub PointAt(si As SignInStandIn)
        TestData.Exec(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sysPRO.nbs"),
                      "UPDATE M_OAuthURL SET URL = ? || iif(Process = 'authorize', 'authorize', 'token')", si.Url)
    End Sub

    ' A Microsoft-provider OAuth setting for srv holding the given refresh token, one member ticked.
    Private Shared Function Setting(srv As MailServer, refreshToken As String) As String
        UiHost.MainWindow()
        Dim name = "oauth-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        TestData.AddSetting(name, TestData.MemberFile("to@example.test,To,Co,1"), srv)
        TestData.Exec(RegFile, "UPDATE ConnectRule SET AuthSystem=4, OAuthConnect=-1, OAuthProvider='2', RefreshToken=? WHERE NicName=?", refreshToken, name)
        Return name
    End Function

    Private Shared Function Saved(name As String) As String
        Dim r = TestData.Query(RegFile, "SELECT RefreshToken, TokenYMD FROM ConnectRule WHERE NicName='" & name & "'").Rows(0)
        Return r(0) & "|" & r(1)
    End Function

    ' メール作成 & 送信 with the setting chosen in the main window.
    Private Shared Sub Send(name As String)
        Dim f = UiHost.MainWindow()
        UiHost.Run(Sub()
                       UiHost.Messages.Clear()
                       getSelectRuleItem()
                       f.SelectRule.SelectedItem = name
                       Dim m = BitMailPRO9.My.MyProject.Forms.FMakeMsg
                       m.MailSubject.Text = name
                       m.MailBody.Text = "Body"
                       m.ToolStripButton1.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub TokenFromThePastedRedirectAddressIsShownAndSavedWithTheSetting()
        Using si As New SignInStandIn()
            PointAt(si)
            Dim name = Setting(New MailServer(), "")
            ' The browser's part: the sign-in page sends it on to the redirect address with a code.
            Dim req = CType(WebRequest.Create(si.Url & "authorize?redirect_uri=http://localhost&state=s"), HttpWebRequest)
            req.AllowAutoRedirect = False
            Dim redirect = req.GetResponse().Headers("Location")
            UiHost.Run(Sub()
                           UiHost.Messages.Clear()
                           targetNicName = name
                           Dim d = BitMailPRO9.My.MyProject.Forms.FConnectRule
                           d.Show()
                           d.cmbOAuthProvider.SelectedIndex = 1
                           d.txtAuthorizeCode.Text = redirect
                           d.btnGetToken.PerformClick()
                           Assert.Equal(si.RefreshTokens.Last(), d.txtRefreshToken.Text)
                           d.CloseButton.PerformClick()
                       End Sub)
            Assert.True(UiHost.Said("トークンを発行しました。"))
            Assert.Single(UiHost.Messages)
            Assert.Equal(si.RefreshTokens.Last() & "|" & Now.ToString("yyyy/MM/dd"), Saved(name))
        End Using
    End Sub

    <Fact>
    Public Sub TheAccessTokenIsRefreshedDuringASendAndThenAccepted()
        Using si As New SignInStandIn()
            Dim srv As New MailServer()
            ' The server takes only the access token handed out last; none is valid when the send starts.
            si.Issued = Sub(t) srv.Token = t
            PointAt(si)
            Dim name = Setting(srv, si.NewRefreshToken())
            ' The settings dialog, closed, still holds the single-tenant choice it last showed.
            Dim d As FConnectRule = Nothing
            UiHost.Run(Sub()
                           targetNicName = ""
                           d = BitMailPRO9.My.MyProject.Forms.FConnectRule
                           d.Show()
                           d.Option18.Checked = True
                           d.cmbOAuthProvider.SelectedIndex = 2
                           d.Hide()
                       End Sub)
            Send(name)
            UiHost.Run(Sub() d.Close())
            Assert.Equal(1, srv.Mails.Count)
            Assert.Single(si.AccessTokens)
            ' The new refresh token went into the row of the setting used.
            Assert.Equal(si.RefreshTokens.Last() & "|" & Now.ToString("yyyy/MM/dd"), Saved(name))
        End Using
    End Sub

    <Fact>
    Public Sub AnAccessTokenTheServerRefusesEndsTheSendWithTheSendError()
        Using si As New SignInStandIn()
            Dim srv As New MailServer() With {.Token = "another"}
            PointAt(si)
            Send(Setting(srv, si.NewRefreshToken()))
            Assert.Empty(srv.Mails)
            Assert.Single(si.AccessTokens)
            Assert.True(UiHost.Said("メール送信のプロセスで原因不明のエラーが発生しました。"))
        End Using
    End Sub

    <Fact>
    Public Sub SingleTenantIdsAreSavedAndShownAgain()
        Dim tenant = Guid.NewGuid().ToString()
        Dim client = Guid.NewGuid().ToString()
        UiHost.MainWindow()
        UiHost.Run(Sub()
                       UiHost.Messages.Clear()
                       targetNicName = ""
                       Dim d = BitMailPRO9.My.MyProject.Forms.FConnectRule
                       d.Show()
                       d.Option18.Checked = True
                       d.cmbOAuthProvider.SelectedIndex = 2
                       d.txtTenantID.Text = tenant
                       d.txtClientID.Text = client
                       d.btnSaveMicrosoftSingle.PerformClick()
                       d.cmbOAuthProvider.SelectedIndex = 1
                       d.cmbOAuthProvider.SelectedIndex = 2
                       Assert.Equal(tenant & "|" & client, d.txtTenantID.Text & "|" & d.txtClientID.Text)
                       d.Close()
                   End Sub)
        Assert.True(UiHost.Said("テナントID、クライアントIDを保存しました。"))
    End Sub
End Class
