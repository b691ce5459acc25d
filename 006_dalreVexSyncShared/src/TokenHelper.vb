Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Web.Configuration
Imports Newtonsoft.Json.Linq

''' <summary>
''' SharePoint add-in (app-only) tokens from the Azure access control service, written without the
''' WIF library and holding only what ConnectionLocal uses. ClientId and ClientSecret are read from
''' AppSettings at each call, so a second set of credentials takes effect.
''' </summary>
Public Class TokenHelper
    Public Const SharePointPrincipal As String = "00000003-0000-0ff1-ce00-000000000000"
    Private Const AcsTokenUrl As String = "https://accounts.accesscontrol.windows.net/{0}/tokens/OAuth/2"

    Public Class OAuth2AccessTokenResponse
        Public Property AccessToken As String
    End Class

    ''' <summary>The realm from the WWW-Authenticate header of the site's 401 answer to an empty bearer token.</summary>
    Public Shared Function GetRealmFromTargetUrl(ByVal targetApplicationUri As Uri) As String
        Dim Request As HttpWebRequest = WebRequest.Create(targetApplicationUri.ToString().TrimEnd("/"c) & "/_vti_bin/client.svc")
        Request.Headers("Authorization") = "Bearer "
        Try
            Request.GetResponse().Close()
        Catch ex As WebException
            If ex.Response IsNot Nothing Then
                Dim Match As Match = Regex.Match(If(ex.Response.Headers("WWW-Authenticate"), ""), "Bearer realm=""([^""]*)""")
                If Match.Success Then Return Match.Groups(1).Value
            End If
        End Try
        Return Nothing
    End Function

    Public Shared Function GetAppOnlyAccessToken(ByVal targetPrincipalName As String, ByVal targetHost As String, ByVal targetRealm As String) As OAuth2AccessTokenResponse
        Dim Form As New Specialized.NameValueCollection From {
            {"grant_type", "client_credentials"},
            {"client_id", WebConfigurationManager.AppSettings("ClientId") & "@" & targetRealm},
            {"client_secret", WebConfigurationManager.AppSettings("ClientSecret")},
            {"resource", targetPrincipalName & "/" & targetHost & "@" & targetRealm}}
        Using Client As New WebClient()
            Dim Reply As JObject = JObject.Parse(Encoding.UTF8.GetString(Client.UploadValues(String.Format(AcsTokenUrl, targetRealm), Form)))
            Return New OAuth2AccessTokenResponse With {.AccessToken = Reply.Value(Of String)("access_token")}
        End Using
    End Function
End Class
