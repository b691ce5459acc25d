' Shared helpers for HTTP exchanges and time values. ExecuteRequest builds a request from optional
' Basic credentials, method, content type and body, then returns the response as text or bytes.
' Failures other than a malformed URL are logged and end in Nothing rather than an exception.
' CleanPayload strips control characters from text, while GetUnixTime and GetApplicationTime turn
' dates into epoch seconds or an offset UTC time.
Option Strict On
Option Explicit On
Imports System.IO
Imports System.Net

Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Security.Authentication
Imports dalreVex.Sync.Utilities
Public Class SharedRequest

    Public Shared Function CleanPayload(ByVal Payload As String, ByVal Title As String, ByVal JobID As Guid) As String
        LogHelper.Log("Cleaning payload", Title, JobID, TraceEventType.Information)
        Dim tmpPayLoad As String = Payload
        ' Removes every control character, including CR, LF and tab, so "a" & vbCrLf & "b" becomes
        ' "ab".
        Dim cleanedPayload As New String(tmpPayLoad.Where(Function(c) Char.IsControl(c) = False).ToArray())
        Return cleanedPayload
    End Function

    ''' <summary>
    ''' Matches the certificate validation callback signature and accepts a certificate only when no
    ''' SSL policy errors were reported.
    ''' </summary>
    Public Shared Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    Public Shared Function ExecuteRequest(ByVal URL As String, Optional ByVal BinaryRead As Boolean = False, Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal Method As String = "", Optional ByVal Payload As String = "", Optional ByVal ContentType As String = "") As Object
        ' Only spaces are escaped; other reserved characters pass through unchanged.
        URL = URL.Replace(" ", "%20")
        Dim myResponse As HttpWebResponse = Nothing
        Try
            Dim myRequest As HttpWebRequest = CType(WebRequest.Create(URL), HttpWebRequest)

            Dim myStream As Stream

            ' The header is added only when both user name and password are non-empty; the pair is
            ' Base64-encoded from ASCII bytes.
            If UserName <> "" And Password <> "" Then
                Dim EncodedCredentials As String = UserName & ":" & Password
                EncodedCredentials = Convert.ToBase64String(New ASCIIEncoding().GetBytes(EncodedCredentials))
                myRequest.Headers.Add("Authorization", "Basic " & EncodedCredentials)
            End If

            If Method <> "" Then
                myRequest.Method = Method
            End If

            If ContentType <> "" Then
                myRequest.ContentType = ContentType
            End If

            If Payload <> "" Then
                Dim byteArray As Byte() = Encoding.UTF8.GetBytes(Payload)
                ' ContentLength counts UTF-8 bytes, not characters ("é" is 2 bytes), and must be
                ' set before the request stream is opened.
                myRequest.ContentLength = byteArray.Length()
                Dim reqStream As IO.Stream = myRequest.GetRequestStream
                reqStream.Write(byteArray, 0, byteArray.Length)
                reqStream.Close()

            End If

            '' Assign the response object of HttpWebRequest to HttpWebResponse.  
            '' The data on the Internet resource is returned to HttpWebResponse by HttpWebRequest.  
            myResponse = CType(myRequest.GetResponse(), HttpWebResponse)

            myStream = myResponse.GetResponseStream()

            ' Debug mode only logs the protocol value; it does not change the request.
            If Vars.Inst.Debug Then
                Dim prot As SslProtocols = Internet.ExtractSslProtocol(myStream)
                LogHelper.Log("Protocol: " & prot.ToString, "Request", Nothing, TraceEventType.Information)


            End If

            ' Results: OK returns a String, or a MemoryStream when BinaryRead is set; Created
            ' returns "". Other codes throw ApplicationException, which the generic Catch below
            ' logs, so the caller gets Nothing.
            Select Case myResponse.StatusCode()
                Case HttpStatusCode.OK
                    If BinaryRead Then
                        ' New Byte(4096) gives 4097 bytes, because VB array bounds are inclusive.
                        Dim buffer As Byte() = New Byte(4096) {}
                        Dim ms As New MemoryStream()
                        Dim bytesRead As Integer = -1

                        ' Reads until Read returns 0; the returned stream's position is left at
                        ' the end of the data.
                        While (bytesRead <> 0)
                            bytesRead = myStream.Read(buffer, 0, buffer.Length)
                            ms.Write(buffer, 0, bytesRead)
                        End While
                        Return ms
                    Else
                        Dim sr As StreamReader = New StreamReader(myStream)
                        Dim response As String = sr.ReadToEnd
                        sr.Close()
                        Return response
                    End If

                Case HttpStatusCode.Created
                    Return ""
                Case HttpStatusCode.MovedPermanently, HttpStatusCode.Found
                    Throw New ApplicationException("URL has moved. Status Code: " & myResponse.StatusCode())
                Case HttpStatusCode.NotFound
                    Throw New ApplicationException("URL not found. Status Code: " & myResponse.StatusCode())
                Case Else
                    Throw New ApplicationException("Uable to read response content. Status Code: " & myResponse.StatusCode())
            End Select
        Catch ex As UriFormatException
            ' A malformed URL is the only failure passed on to the caller, with the URL appended
            ' to the message.
            Throw New ApplicationException(ex.Message & ": " & URL, ex)
        Catch ex As Exception
            LogHelper.Log(New ApplicationException("Communication Error: " & URL, ex), "ExecuteRequest", Nothing)
        Finally
            If myResponse IsNot Nothing Then
                myResponse.Close()
            End If
        End Try
        Return Nothing
    End Function


    Public Shared Function GetUnixTime(ByVal value As DateTime) As Int32
        ' Nothing for a DateTime is DateTime.MinValue, which maps to 0. Example: 1970-01-02 00:00
        ' gives 86400; values are not converted to UTC first.
        If value <> Nothing Then
            Return CInt((value - New DateTime(1970, 1, 1, 0, 0, 0, 0)).TotalSeconds)
        Else
            Return 0
        End If
    End Function

    Public Shared Function GetApplicationTime(ByVal TurnBackSeconds As Int32) As DateTime
        Dim OffsetSeconds As Int32
        ' Example: offset 10, turn-back 30 gives -20, so the result is 20 seconds before current
        ' UTC. An offset of 40 gives 0, so the result is the current UTC time.
        If Vars.Inst.Vals.OffsetSeconds > TurnBackSeconds Then
            OffsetSeconds = 0
        Else
            OffsetSeconds = Vars.Inst.Vals.OffsetSeconds - TurnBackSeconds
        End If
        Dim AppTime As DateTime = Now
        AppTime = AppTime.ToUniversalTime
        Return AppTime.AddSeconds(OffsetSeconds)
    End Function

End Class
