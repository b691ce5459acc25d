' Chooses the IWebProxy for a request to Url from the proxy settings row. With no manual address,
' or with a zero port, it consults the system default proxy. It returns that proxy when one
' applies and Nothing for a direct connection. Otherwise it builds a WebProxy from the configured
' address and port. When Settings.Debug and LogProtocol are both set, each branch first makes a
' test request and passes the SSL protocol found by Internet.ExtractSslProtocol to Log.Instance.h.
' A failure of that test is caught and reported, and only a bad proxy address is rethrown.
Imports System.Net
Imports dalreVex.Sync.Model
Imports System.IO
Imports System.Security.Authentication
Public Class Proxy
    Public Shared Function GetProxy(ByVal Url As String, ByVal JobID As Guid, ByVal Settings As SettingsDataSet.SettingsRow, Optional LogProtocol As Boolean = True) As System.Net.IWebProxy
        ' Or evaluates both sides; an empty address or a port of 0 each means no manual proxy is
        ' configured.
        If Settings.ProxyAddress = "" Or Settings.ProxyPort = 0 Then
            Dim sUri As Uri
            Dim ProxyUri As Uri
            sUri = New Uri(Url)
            ' GetProxy returns the destination itself when the system proxy would be bypassed, so
            ' equal URIs mean a direct connection.
            ProxyUri = WebRequest.DefaultWebProxy.GetProxy(sUri)

            If Not sUri.Equals(ProxyUri) Then
                ' Expect100Continue is process-wide on ServicePointManager, so it affects every
                ' later request; it is set only in the two branches that use a proxy.
                ServicePointManager.Expect100Continue = Settings.ProxyExpect100Continue
                Log.Instance.h("Expect100Continue: " & Settings.ProxyExpect100Continue.ToString, "Default Proxy", JobID, TraceEventType.Verbose, False)
                Dim Request As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
                Log.Instance.h("Proxy: " & ProxyUri.ToString, "Default Proxy", JobID, TraceEventType.Verbose, False)
                If Settings.Debug And LogProtocol Then
                    Try
                        Using Stream As IO.Stream = Request.GetResponse.GetResponseStream
                            Dim Protocol As SslProtocols = Internet.ExtractSslProtocol(Stream)
                            Log.Instance.h("Protocol: " & Protocol.ToString & " " & Url, "Default Proxy", JobID, TraceEventType.Information, False)
                        End Using
                    Catch ex As Exception
                        Log.Instance.h("Could not get protocol from " & Url & ": " & ex.Message, "Default Proxy", JobID, TraceEventType.Information, False)
                    End Try
                End If
                ' Request.Proxy is the default proxy the new request was created with.
                Return Request.Proxy
            Else
                Log.Instance.h("No Proxy", "No Proxy", JobID, TraceEventType.Verbose, False)
                If Settings.Debug And LogProtocol Then
                    Try
                        Using Stream As IO.Stream = CType(WebRequest.Create(Url), HttpWebRequest).GetResponse.GetResponseStream
                            Dim Protocol As SslProtocols = Internet.ExtractSslProtocol(Stream)
                            Log.Instance.h("Protocol: " & Protocol.ToString & " " & Url, "No Proxy", JobID, TraceEventType.Information, False)
                        End Using
                    Catch ex As Exception
                        Log.Instance.h("Could not get protocol from " & Url & ": " & ex.Message, "No Proxy", JobID, TraceEventType.Information, False)
                    End Try
                End If
                Return Nothing
            End If
        Else
            ServicePointManager.Expect100Continue = Settings.ProxyExpect100Continue
            Log.Instance.h("Expect100Continue: " & Settings.ProxyExpect100Continue.ToString, "Proxy", JobID, TraceEventType.Verbose, False)
            Dim ub As UriBuilder
            Try
                ' New Uri needs an absolute address, so a setting such as proxy.local without a
                ' scheme throws here; the error is reported and rethrown to the caller.
                ub = New UriBuilder(New Uri(Settings.ProxyAddress))
            Catch ex As Exception
                Log.Instance.h(ex.Message & " Proxy Address: " & Settings.ProxyAddress, "Manual Proxy", JobID, TraceEventType.Information, False)
                Throw
            End Try
            ub.Port = Settings.ProxyPort
            If Settings.Debug And LogProtocol Then
                Try
                    ' This probe requests the proxy address itself, not Url.
                    Using Stream As IO.Stream = CType(WebRequest.Create(ub.Uri), HttpWebRequest).GetResponse.GetResponseStream
                        Dim Protocol As SslProtocols = Internet.ExtractSslProtocol(Stream)
                        Log.Instance.h("Protocol: " & Protocol.ToString & " " & ub.Uri.ToString, "Proxy", JobID, TraceEventType.Information, False)
                    End Using
                Catch ex As Exception
                    Log.Instance.h("Could not get protocol from " & Url & ": " & ex.Message, "Proxy", JobID, TraceEventType.Information, False)
                End Try
            End If

            ' An empty user or an empty password falls back to the process's default credentials
            ' instead of a NetworkCredential.
            If Settings.ProxyUser = "" Or Settings.ProxyPassword = "" Then
                Dim Proxy As New WebProxy(ub.Uri)
                Proxy.UseDefaultCredentials = True
                Log.Instance.h("Proxy: " & Proxy.Address.OriginalString, "Manual Address Proxy", JobID, TraceEventType.Verbose, False)
                Return Proxy
            Else
                Dim Encryption As New Encryption
                ' The stored password goes through Encryption.Decrypt before use, while the user
                ' name is used as stored.
                Dim Password As String = Encryption.Decrypt(Settings.ProxyPassword)
                Dim Credentials As NetworkCredential = New NetworkCredential(Settings.ProxyUser, Password)
                Dim Proxy As WebProxy = New WebProxy(ub.Uri, True, New String() {""}, Credentials)
                Log.Instance.h("Proxy: " & Proxy.Address.OriginalString & " User: " & Settings.ProxyUser, "Manual Proxy", JobID, TraceEventType.Verbose, False)
                Return Proxy
            End If
        End If
    End Function
End Class
