Imports System.Collections.Specialized
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Stands in for Google's and Microsoft's OAuth 2.0 sign-in servers (accounts.google.com /
''' oauth2.googleapis.com, login.microsoftonline.com), which cannot be reached here. It listens on
''' 127.0.0.1 with a free port: Url &amp; "authorize" answers, as the sign-in page does once the user
''' has agreed, with a redirect to redirect_uri carrying a new code (and the state given);
''' Url &amp; "token" turns such a code (grant_type=authorization_code) or a refresh token it handed out
''' (grant_type=refresh_token) into a new access token and refresh token, as JSON with access_token,
''' refresh_token, expires_in and token_type (what GetToken and Google.Apis.Auth read). Any other code
''' or refresh token is refused with 400 invalid_grant. What it handed out is kept in Codes,
''' AccessTokens and RefreshTokens; Issued is told each access token as it is handed out.
''' A try or test points the rows of M_OAuthURL in sysPRO.nbs at these two addresses.
''' </summary>
Public Class SignInStandIn
    Implements IDisposable

    Public ReadOnly Url As String
    Public ReadOnly Codes As New List(Of String)
    Public ReadOnly AccessTokens As New List(Of String)
    Public ReadOnly RefreshTokens As New List(Of String)
    Public Property Issued As Action(Of String)
    Private ReadOnly listener As New HttpListener

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        listener.Prefixes.Add(Url)
        listener.Start()
        listener.BeginGetContext(AddressOf Answer, Nothing)
    End Sub

    ''' <summary>A new refresh token, as if a sign-in had handed it out earlier.</summary>
    Public Function NewRefreshToken() As String
        Dim t = "rt-" & Guid.NewGuid().ToString("N")
        SyncLock Me
            RefreshTokens.Add(t)
        End SyncLock
        Return t
    End Function

    Private Sub Answer(ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ctx = listener.EndGetContext(ar)
            listener.BeginGetContext(AddressOf Answer, Nothing)
        Catch ex As Exception
            Return
        End Try
        Dim req = ctx.Request
        Dim res = ctx.Response
        Dim body = ""
        If req.Url.AbsolutePath.EndsWith("/authorize") Then
            Dim code = "code-" & Guid.NewGuid().ToString("N")
            SyncLock Me
                Codes.Add(code)
            End SyncLock
            Dim q = req.QueryString
            Dim target = q("redirect_uri") & If(q("redirect_uri").Contains("?"), "&", "?") & "code=" & code
            If q("state") IsNot Nothing Then target &= "&state=" & Uri.EscapeDataString(q("state"))
            res.StatusCode = 302
            res.RedirectLocation = target
        ElseIf req.Url.AbsolutePath.EndsWith("/token") Then
            Dim form As New NameValueCollection
            Using r As New IO.StreamReader(req.InputStream)
                For Each pair In r.ReadToEnd().Split("&"c)
                    Dim kv = pair.Split({"="c}, 2)
                    If kv.Length = 2 Then form.Add(WebUtility.UrlDecode(kv(0)), WebUtility.UrlDecode(kv(1)))
                Next
            End Using
            Dim known As Boolean
            SyncLock Me
                If form("grant_type") = "authorization_code" Then
                    known = Codes.Remove(If(form("code"), ""))
                ElseIf form("grant_type") = "refresh_token" Then
                    known = RefreshTokens.Contains(If(form("refresh_token"), ""))
                End If
            End SyncLock
            res.ContentType = "application/json"
            If known Then
                Dim access = "at-" & Guid.NewGuid().ToString("N")
                Dim refresh = NewRefreshToken()
                SyncLock Me
                    AccessTokens.Add(access)
                End SyncLock
                If Issued IsNot Nothing Then Issued.Invoke(access)
                body = "{""access_token"":""" & access & """,""refresh_token"":""" & refresh & """,""expires_in"":3600,""token_type"":""Bearer""}"
            Else
                res.StatusCode = 400
                body = "{""error"":""invalid_grant""}"
            End If
        Else
            res.StatusCode = 404
        End If
        Dim bytes = Encoding.UTF8.GetBytes(body)
        res.OutputStream.Write(bytes, 0, bytes.Length)
        res.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
