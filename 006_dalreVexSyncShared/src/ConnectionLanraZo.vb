' Gets an OAuth bearer token from a JSON web service with the client-credentials grant, then posts
' JSON payloads with that token. The token field is the only state shared between calls:
' IsConnected reads it, Connect fills it, and SendRequest calls Connect first whenever it is still
' empty. Both HTTP paths block on the async calls through .Result. On a non-success status, both
' log the response body, read it as an errorResponse, and throw an exception carrying its message.
Imports Newtonsoft.Json
Imports dalreVex.Sync.ModelCs.LanraZoObjects
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text

Partial Public Class ConnectionLanraZo
    ''' <summary>
    ''' token stays unset until Connect succeeds; it is sent as the Bearer value on every request.
    ''' </summary>
    Private url, username, password, token As String

    ''' <summary>
    ''' Reads the site URL, username and decrypted password from the shared Vars settings.
    ''' </summary>
    Public Sub New()
        Me.New(Vars.Inst.Vals.LanraZoSiteUrl, Vars.Inst.Vals.LanraZoUsername, Vars.Inst.LanraZoPassword_Clear)
    End Sub

    Public Sub New(url As String, username As String, password As String)
        ' HttpClient resolves relative paths against the base, so without the trailing slash a
        ' base ending in /api would lose its api segment for "oauth/accesstoken".
        If Not (url.EndsWith("/")) Then
            url = url & "/"
        End If
        Me.url = url
        Me.username = username
        Me.password = password
    End Sub

    Public ReadOnly Property IsConnected
        Get
            ' VB string comparison treats Nothing as "", so a token that was never set reads as
            ' not connected.
            Return token <> ""
        End Get
    End Property

    Public Function Connect() As Boolean

        Dim client As HttpClient = New HttpClient()
        client.BaseAddress = New Uri(url)
        client.DefaultRequestHeaders.Accept.Clear()
        client.DefaultRequestHeaders.Accept.Add(New MediaTypeWithQualityHeaderValue("application/json"))
        Dim req As New tokenRequest()
        req.client_id = username
        req.client_secret = password
        req.grant_type = "client_credentials"
        Dim content As HttpContent = New StringContent(JsonConvert.SerializeObject(req), Encoding.UTF8, "application/json")

        Dim response As HttpResponseMessage = client.PostAsync("oauth/accesstoken", content).Result
        Dim json As String = response.Content.ReadAsStringAsync().Result
        If response.IsSuccessStatusCode Then
            Dim result As tokenResponse = JsonConvert.DeserializeObject(Of tokenResponse)(json)
            Me.token = result.access_token
            Return True
        Else
            LogHelper.Log(json, "LanraZo Token", Nothing, Diagnostics.TraceEventType.Information)
            Dim err As errorResponse = JsonConvert.DeserializeObject(Of errorResponse)(json)
            ' A failed token request never returns False; callers see only True or an exception.
            Throw New Exception(err.message)
        End If

    End Function

    Public Function SendPerformance(dr As DataRow, JobID As Guid) As Boolean
        ' Passes columns 9 through 16 of the row, in order, plus the job ID, to the overload of
        ' the same name that takes the values one by one.
        Return SendPerformance(dr(9), dr(10), dr(11), dr(12), dr(13), dr(14), dr(15), dr(16), JobID)
    End Function

    Public Function SendTracking(dr As DataRow, JobID As Guid) As Boolean
        Return SendTracking(dr(9), dr(10), dr(11), dr(12), dr(13), dr(14), dr(15), dr(16), JobID)
    End Function

    Private Function SendRequest(payload As String, path As String, title As String, JobID As Guid) As Boolean
        ' Connect throws on failure, so the request below is not attempted without a token.
        If Not (IsConnected) Then Connect()
        Dim client As HttpClient = New HttpClient()
        client.BaseAddress = New Uri(url)
        client.DefaultRequestHeaders.Accept.Clear()
        client.DefaultRequestHeaders.Accept.Add(New MediaTypeWithQualityHeaderValue("application/json"))
        client.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", token)

        ' Payloads are logged only in debug mode; error bodies are always logged below.
        If Vars.Inst.Vals.Debug Then
            LogHelper.Log(payload, title, JobID, Diagnostics.TraceEventType.Information)
        End If
        Dim content As HttpContent = New StringContent(payload, Encoding.UTF8, "application/json")
        Dim response As HttpResponseMessage = client.PostAsync(path, content).Result
        Dim json As String = response.Content.ReadAsStringAsync().Result
        If response.IsSuccessStatusCode Then
            Return True
        Else
            LogHelper.Log(json, title, JobID, Diagnostics.TraceEventType.Information)
            Dim err As errorResponse = JsonConvert.DeserializeObject(Of errorResponse)(json)
            Throw New Exception(err.message)
        End If
    End Function

End Class
