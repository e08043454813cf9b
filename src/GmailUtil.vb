Imports System.Data.OleDb
Imports System.Threading
Imports System.Threading.Tasks
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Auth.OAuth2.Flows
Imports Google.Apis.Auth.OAuth2.Responses
Imports Google.Apis.Util.Store
Imports MailKit.Security

''' <summary>
''' Google(Gmail)の OAuth2 認証と、Microsoft シングルテナントの URL の部品。
''' Google のトークンはアカウントごとに strAppDataPath\GoogleToken に保存する。
''' 認可・トークンの URL は sysPRO.nbs の M_OAuthURL(プロバイダ google の authorize / token)から取る。
''' </summary>
Public Class GmailUtil

    'Microsoft シングルテナントの URL: MSSinglePrefix & テナントID & MSSingleSuffix(認可) / MSSingleSuffixToken(トークン)
    Public Const MSSinglePrefix As String = "https://login.microsoftonline.com/"
    Public Const MSSingleSuffix As String = "/oauth2/v2.0/authorize"
    Public Const MSSingleSuffixToken As String = "/oauth2/v2.0/token"

    ''' <summary>
    ''' Full Gmail access scope, which SMTP sign-in with XOAUTH2 needs.
    ''' </summary>
    Private Const GMAIL_SCOPE As String = "https://mail.google.com/"

    ''' <summary>
    ''' SMTPサーバーが Gmail のものか
    ''' </summary>
    Public Shared Function IsGmail(server As String) As Boolean
        If String.IsNullOrEmpty(server) Then Return False
        Dim host As String = server.Trim().ToLower()
        ' Only a subdomain matches, after trimming and lowering: " SMTP.Gmail.com " gives True,
        ' while a bare "gmail.com" gives False because the leading dot is required.
        Return host.EndsWith(".gmail.com") Or host.EndsWith(".googlemail.com")
    End Function

    ''' <summary>
    ''' 保存済みのトークンで SMTP 認証の XOAUTH2 を返す。有効期限が近い場合は画面を出さずに更新する。
    ''' </summary>
    Public Shared Function GetGamilAuth2(account As String, clientId As String, clientSecret As String) As SaslMechanism
        Dim flow As GoogleAuthorizationCodeFlow = CreateFlow(clientId, clientSecret)
        ' Task.Run moves the async call to the thread pool before blocking on it, so its
        ' continuations do not need the calling thread. LoadTokenAsync gives Nothing when no token
        ' is stored for the account.
        Dim token As TokenResponse = Task.Run(Function() flow.LoadTokenAsync(account, CancellationToken.None)).GetAwaiter().GetResult()
        If token Is Nothing Then
            Throw New InvalidOperationException("Googleアカウントの認証が行われていません。")
        End If
        If token.IsStale Then
            ' The flow saves the refreshed token back to the data store, so the next call loads
            ' it.
            token = Task.Run(Function() flow.RefreshTokenAsync(account, token.RefreshToken, CancellationToken.None)).GetAwaiter().GetResult()
        End If
        ' The account is the SASL user name, paired with the current access token.
        Return New SaslMechanismOAuth2(account, token.AccessToken)
    End Function

    ''' <summary>
    ''' アカウントの認証(ブラウザでの同意)を行い、トークンを保存する。成功で True
    ''' </summary>
    Public Shared Function verifyGoogleAccountAuth2(account As String, clientId As String, clientSecret As String) As Boolean
        Try
            ' AuthorizeAsync uses a stored token for the account if there is one. Otherwise the
            ' local receiver opens the browser and waits for the consent redirect. Any failure,
            ' including a cancelled consent, returns False.
            Dim app As New AuthorizationCodeInstalledApp(CreateFlow(clientId, clientSecret), New LocalServerCodeReceiver())
            Dim credential As UserCredential = Task.Run(Function() app.AuthorizeAsync(account, CancellationToken.None)).GetAwaiter().GetResult()
            Return credential IsNot Nothing AndAlso credential.Token IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Microsoft シングルテナントの URL からテナントID(GUID)を取り出す。無い場合は ""
    ''' </summary>
    Public Shared Function getUUid(url As String) As String
        ' The first GUID-shaped text wins. A null url becomes "", and no match gives an empty
        ' Value. For MSSinglePrefix & id & MSSingleSuffix it returns id.
        Return System.Text.RegularExpressions.Regex.Match(If(url, ""), "[0-9A-Fa-f]{8}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{12}").Value
    End Function

    Private Shared Function CreateFlow(clientId As String, clientSecret As String) As GoogleAuthorizationCodeFlow
        ' Each flow reads both URLs from the database, so every call here runs two queries.
        Dim init As New GoogleInitializer(GetGoogleEndPoint("authorize"), GetGoogleEndPoint("token"))
        init.ClientSecrets = New ClientSecrets With {.ClientId = clientId, .ClientSecret = clientSecret}
        init.Scopes = {GMAIL_SCOPE}
        ' True makes the path be used as given rather than under the user's application data
        ' folder. The stored token is keyed by the account passed in.
        init.DataStore = New FileDataStore(strAppDataPath & "\GoogleToken", True)
        Return New GoogleAuthorizationCodeFlow(init)
    End Function

    'URL を指定する Initializer(指定用のコンストラクタは Protected)
    Private Class GoogleInitializer
        Inherits GoogleAuthorizationCodeFlow.Initializer

        Public Sub New(authorizationServerUrl As String, tokenServerUrl As String)
            ' Only the revoke URL comes from the library's constants.
            MyBase.New(authorizationServerUrl, tokenServerUrl, GoogleAuthConsts.RevokeTokenUrl)
        End Sub
    End Class

    ''' <summary>
    ''' M_OAuthURL からプロバイダ google の URL を取得する(strProcess: "authorize" / "token")
    ''' </summary>
    Private Shared Function GetGoogleEndPoint(strProcess As String) As String
        Using oleCon As New OleDbConnection
            oleCon.ConnectionString = setSysConnectionString()
            oleCon.Open()
            Dim oleCmd As New OleDbCommand
            oleCmd.Connection = oleCon
            oleCmd.CommandText = "SELECT a.URL FROM M_OAuthURL a, (SELECT ID AS pid FROM M_OAuthProvider WHERE ProviderName = ?) AS b WHERE a.ProviderCode = b.pid AND a.Process = ?"
            oleCmd.Parameters.AddWithValue("@ProviderName", "google")
            oleCmd.Parameters.AddWithValue("@Process", strProcess)
            ' If no row matches, ExecuteScalar returns Nothing and ToString raises.
            Return oleCmd.ExecuteScalar().ToString()
        End Using
    End Function

End Class
