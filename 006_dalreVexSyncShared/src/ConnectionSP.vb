Imports Microsoft.SharePoint.Client

Public Class ConnectionSP
    Inherits ClientContext

    Private _claimsHelper As SPClaimsHelper
    Private _AuthType As AuthType

    Public Sub New(ByVal url As String, ByVal username As String, ByVal password As String, ByVal accessToken As String, ByVal authType As AuthType)
        MyBase.New(url)
        _AuthType = authType
        Select Case authType
            Case ConnectionSP.AuthType.SPClaims
                _claimsHelper = New SPClaimsHelper(url.ToString(), username, password)
                ' The handler comes from the helper created on the line above. ClaimsHelper is
                ' Nothing for every other auth type.
                AddHandler ExecutingWebRequest, AddressOf ClaimsHelper.clientContext_ExecutingWebRequest
            Case ConnectionSP.AuthType.SPWindows
                ' The username must contain a backslash. For "corp\jsmith", index 0 is the domain
                ' "corp" and index 1 is the user "jsmith". Without a backslash, index 1 throws.
                Dim userParts As String() = username.Split("\"c)
                Credentials = New System.Net.NetworkCredential(userParts(1), password, userParts(0))
            Case ConnectionSP.AuthType.SPForms
                AuthenticationMode = ClientAuthenticationMode.FormsAuthentication
                FormsAuthenticationLoginInfo = New FormsAuthenticationLoginInfo(username, password)
            Case ConnectionSP.AuthType.SPAccessToken
                ' Anonymous mode with form digest handling turned off leaves the Authorization
                ' header as the only identity sent. The lambda captures accessToken and sets that
                ' header on every request.
                AuthenticationMode = ClientAuthenticationMode.Anonymous
                FormDigestHandlingEnabled = False
                AddHandler ExecutingWebRequest, Sub(oSender As Object, webRequestEventArgs As WebRequestEventArgs)
                                                    webRequestEventArgs.WebRequestExecutor.RequestHeaders("Authorization") = "Bearer " & accessToken
                                                End Sub
        End Select
    End Sub

    Public ReadOnly Property AuthorizationType() As AuthType
        Get
            Return _AuthType
        End Get
    End Property

    Public ReadOnly Property ClaimsHelper() As SPClaimsHelper
        Get
            Return _claimsHelper
        End Get
    End Property

    Public Function TestConnection() As Boolean
        Dim title As String = "SharePoint Test"
        LogHelper.Log(ApplicationName, title, Nothing, TraceEventType.Information)
        LogHelper.Log(AuthenticationMode.ToString(), title, Nothing, TraceEventType.Information)
        LogHelper.Log(AuthorizationType.ToString(), title, Nothing, TraceEventType.Information)
        LogHelper.Log(RequestSchemaVersion.ToString(), title, Nothing, TraceEventType.Information)
        LogHelper.Log(Me.ServiceRelativeUrl, title, Nothing, TraceEventType.Information)
        Dim lists As ListCollection = Web.Lists
        LoadQuery(lists.Include(Function(l) l.Title))
        ExecuteQuery()
        ' ExecuteQuery throws on any failure, so this returns True or raises, never False.
        Return True
    End Function

    ''' <summary>
    ''' The aliases share the underlying values, so AppOnly and AzureAccessToken both equal 3 and
    ''' take the SPAccessToken branch.
    ''' </summary>
    Public Enum AuthType As Integer
        SPClaims = 0
        SPWindows = 1
        SPForms = 2
        SPAccessToken = 3
        Claims = SPClaims
        Windows = SPWindows
        Forms = SPForms
        AzureAccessToken = SPAccessToken
        AppOnly = SPAccessToken
        SharePointClaims = SPClaims
        SharePointWindows = SPWindows
        SharePointFormsBased = SPForms
        SharePointAccessToken = SPAccessToken
    End Enum

End Class
