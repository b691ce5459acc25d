' Produces a CookieContainer for SharePoint client calls through two HTTP exchanges made on first
' demand. The first is a WS-Trust issue request to the configured STS, whose reply must hold a
' BinarySecurityToken. The second posts that token's text to the site's sign-in form, and the
' response cookies fill a new container. The container is built once per instance and reused for
' every later request. Any failure surfaces as an exception from that first demand rather than as
' a partial result.
Imports System.Net
Imports System.Xml.Linq
Imports Microsoft.SharePoint.Client

''' <summary>
''' Claims sign-in for SharePoint Online: the user name and password go to the STS
''' (My.Settings.ClaimsSTS) for a service token, which the site's sign-in page turns into the
''' FedAuth and rtFa cookies. They are fetched on first use and sent with every request.
''' </summary>
Public Class SPClaimsHelper
    ''' <summary>
    ''' Only the scheme, host and port are used, to build the sign-in root.
    ''' </summary>
    Private ReadOnly _Url As Uri
    Private ReadOnly _Username, _Password As String
    ''' <summary>
    ''' Nothing until the first read of CookieContainer. After that the same container serves this
    ''' instance, and nothing here signs in again.
    ''' </summary>
    Private _Cookies As CookieContainer

    ''' <summary>
    ''' New Uri throws for a malformed or relative address, so a bad url fails here. The credentials
    ''' are not checked until the first cookie fetch.
    ''' </summary>
    Public Sub New(ByVal url As String, ByVal username As String, ByVal password As String)
        _Url = New Uri(url)
        _Username = username
        _Password = password
    End Sub

    ''' <summary>
    ''' Meant to be attached to a ClientContext's ExecutingWebRequest event so each outgoing request
    ''' carries the shared container. The first request therefore triggers the sign-in.
    ''' </summary>
    Public Sub clientContext_ExecutingWebRequest(ByVal sender As Object, ByVal e As WebRequestEventArgs)
        e.WebRequestExecutor.WebRequest.CookieContainer = CookieContainer
    End Sub

    Public ReadOnly Property CookieContainer As CookieContainer
        Get
            If _Cookies Is Nothing Then _Cookies = GetCookies()
            Return _Cookies
        End Get
    End Property

    Private Function GetCookies() As CookieContainer
        Dim Root As String = _Url.GetLeftPart(UriPartial.Authority) & "/"
        Dim Sts As String = My.Settings.ClaimsSTS
        ' Values embedded with <%= %> become XML text and are escaped, so characters such as < or
        ' & in the password do not break the envelope.
        Dim Envelope = <s:Envelope xmlns:s="http://www.w3.org/2003/05/soap-envelope" xmlns:a="http://www.w3.org/2005/08/addressing" xmlns:o="http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd" xmlns:t="http://schemas.xmlsoap.org/ws/2005/02/trust" xmlns:wsp="http://schemas.xmlsoap.org/ws/2004/09/policy">
                           <s:Header>
                               <a:Action s:mustUnderstand="1">http://schemas.xmlsoap.org/ws/2005/02/trust/RST/Issue</a:Action>
                               <a:ReplyTo><a:Address>http://www.w3.org/2005/08/addressing/anonymous</a:Address></a:ReplyTo>
                               <a:To s:mustUnderstand="1"><%= Sts %></a:To>
                               <o:Security s:mustUnderstand="1">
                                   <o:UsernameToken><o:Username><%= _Username %></o:Username><o:Password><%= _Password %></o:Password></o:UsernameToken>
                               </o:Security>
                           </s:Header>
                           <s:Body>
                               <t:RequestSecurityToken>
                                   <wsp:AppliesTo><a:EndpointReference><a:Address><%= Root %></a:Address></a:EndpointReference></wsp:AppliesTo>
                                   <t:KeyType>http://schemas.xmlsoap.org/ws/2005/05/identity/NoProofKey</t:KeyType>
                                   <t:RequestType>http://schemas.xmlsoap.org/ws/2005/02/trust/Issue</t:RequestType>
                                   <t:TokenType>urn:oasis:names:tc:SAML:1.0:assertion</t:TokenType>
                               </t:RequestSecurityToken>
                           </s:Body>
                       </s:Envelope>
        Dim Reply As XDocument
        Using Client As New WebClient()
            ' The SOAP 1.2 media type matches the envelope namespace. UploadString posts the
            ' request, and an HTTP error status throws WebException before any parsing.
            Client.Headers(HttpRequestHeader.ContentType) = "application/soap+xml; charset=utf-8"
            Reply = XDocument.Parse(Client.UploadString(Sts, Envelope.ToString(SaveOptions.DisableFormatting)))
        End Using
        Dim Wsse As XNamespace = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd"
        Dim Token As XElement = Reply.Descendants(Wsse + "BinarySecurityToken").FirstOrDefault()
        ' When the reply holds no token, the concatenated text of the whole reply, including any
        ' fault reason, becomes the exception message.
        If Token Is Nothing Then Throw New ApplicationException(Reply.Root.Value)

        Dim Cookies As New CookieContainer()
        Dim Request As HttpWebRequest = WebRequest.Create(Root & "_forms/default.aspx?wa=wsignin1.0")
        Request.Method = "POST"
        Request.ContentType = "application/x-www-form-urlencoded"
        Request.CookieContainer = Cookies
        ' The cookies are taken from this first response's Set-Cookie headers, so the redirect it
        ' answers with is not followed.
        Request.AllowAutoRedirect = False
        Dim Body As Byte() = Encoding.UTF8.GetBytes(Token.Value)
        Using Stream As IO.Stream = Request.GetRequestStream()
            Stream.Write(Body, 0, Body.Length)
        End Using
        ' The response is closed unread, because its cookies are already stored in Cookies through
        ' the request's CookieContainer. A 4xx or 5xx status throws WebException here.
        Request.GetResponse().Close()
        Return Cookies
    End Function
End Class
