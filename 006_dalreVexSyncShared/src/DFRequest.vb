' Wraps each remote form-service operation in a Shared function that gets a new web-service proxy,
' makes its call or calls, logs them when debugging, and returns the raw reply string
' (GetImageResponse returns a stream instead). Each proxy comes from GetService. It raises the
' caller's ByRef AttemptNumber, sends the first attempt to the front-end URL and later ones to the
' back-end URL, and pauses longer before each retry. On failure most functions check the attempt
' limit and connectivity, then call themselves with the same arguments, so the counter keeps
' rising across the chain. The shared state read here is Vars.Inst (the EndJobs stop flag, Debug,
' URLs and timeouts) and the My.Settings retry values. Many functions also add UTF-8 byte counts
' to a caller-owned ByRef StringBytes total.
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Shared.DalreVexService
Imports System.Threading.Thread
Imports System.Net
Imports NCalc
Imports System.Globalization.CultureInfo
Imports System.Linq
Imports System.IO
Imports System.Management
Imports System.Web.HttpUtility
Imports System.Enum
Imports System.Text
Imports System.Text.Encoding
Imports System.Threading
Imports dalreVex.Sync.Model.SharedConstants

''' <summary>
''' Every member shown is Shared and no per-call state is kept in fields, so concurrent jobs share
''' only SecurityCode and the global Vars.Inst and My.Settings values they read.
''' </summary>
Public Class DFRequest
    ''' <summary>
    ''' Sent as the first argument of the calls that take a security code: authentication, project
    ''' form, Wss definition, and the PDF and Excel report calls. The record, lookup and dispatch
    ''' calls authenticate with an ID or user name plus password instead.
    ''' </summary>
    Private Shared SecurityCode As String = "YOUR_SECURITY_CODE"

    ''' <summary>
    ''' The retry budget depends on the ByRef counter that GetService raises before each request. A
    ''' first call leaves AttemptNumber at 2, so the test AttemptNumber &gt; TotalAttempts allows
    ''' exactly TotalAttempts tries. With the default TotalAttempts of 1, a first failure gives 2
    ''' &gt; 1 and is rethrown unchanged, so only a caller that passes a larger TotalAttempts gets
    ''' retries.
    ''' </summary>
    Public Shared Function Authenticate(ByVal Email As String, ByVal Password As String, Optional ByRef AttemptNumber As Integer = 1, Optional TotalAttempts As Integer = 0) As String
        Dim response As String = ""
        Dim functionName As String = "Authenticate"
        Try
            ' When the global stop flag is set, the Try is left before any request, and the
            ' function returns the initial empty string rather than throwing.
            If Vars.Inst.EndJobs Then Exit Try
            ' Zero means "not given". Setting it to 1 on entry fixes the budget for the whole
            ' chain, because each recursive retry passes the same TotalAttempts back in.
            If TotalAttempts = 0 Then TotalAttempts = 1
            ' new get project form service in case the last error was Could not create SSL/TLS secure channel
            Dim webService As FormServiceService = GetService(Nothing, functionName, Nothing, AttemptNumber)
            ' The debug line writes the URL and e-mail but shows "..." in place of the security
            ' code and password.
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " authenticate(...," & Email & ",...,2)", functionName, Nothing, TraceEventType.Information)
            ' The literal 2 and the trailing True are fixed arguments of this call; the same 2
            ' appears in the logged form of most other requests here.
            response = webService.Authenticate(SecurityCode, Email, Password, 2, True)
            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, Nothing, TraceEventType.Information)
            ' An empty reply is turned into an exception, so it takes the same retry path as a
            ' transport failure instead of being returned as a successful login.
            If response = "" Then
                Throw New ApplicationException("No Authentication response received.")
            End If
        Catch ex As Exception
            ' Once the budget is spent, the original exception escapes unwrapped. For example,
            ' with TotalAttempts = 3 the attempts run at AttemptNumber 2, 3 and 4, and the failure
            ' at 4 is rethrown.
            If AttemptNumber > TotalAttempts Then Throw
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, Nothing, TraceEventType.Information)
            ' Retry is done by recursion rather than a loop. The ByRef AttemptNumber, already
            ' raised by GetService, carries into the next call, which gets a new back-end proxy
            ' after a pause. Stack depth is bounded by TotalAttempts.
            Return Authenticate(Email, Password, AttemptNumber, TotalAttempts)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Uses the same retry scheme as Authenticate, but the default budget is RequestRetryCount, and
    ''' the final failure is wrapped with the account and e-mail so the caller can see which login
    ''' failed.
    ''' </summary>
    Public Shared Function GetProjectFormResponse(ByVal Account As String, ByVal Email As String, ByVal Password As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, Optional ByRef AttemptNumber As Integer = 1, Optional TotalAttempts As Integer = 0) As String
        Dim response As String = ""
        Dim functionName As String = "GetProjectFormResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            ' The budget comes from settings when not given. With RequestRetryCount = 3, attempts
            ' at AttemptNumber 2, 3 and 4 are made, and the failure at 4 is wrapped and thrown.
            If TotalAttempts = 0 Then TotalAttempts = My.Settings.RequestRetryCount
            ' new get project form service in case the last error was Could not create SSL/TLS secure channel
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            ' Account and e-mail are logged; the security code and password are replaced with
            ' "...".
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getProjectFormByAccount(...," & Account & "," & Email & ",...,2)", functionName, JobID, TraceEventType.Information)
            response = webService.getProjectFormByAccount(SecurityCode, Account, Email, Password, 2, True)
            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
            ' An empty project-form reply is treated as a failure and retried. The message text is
            ' the same as Authenticate's, so logs from the two calls read alike.
            If response = "" Then
                Throw New ApplicationException("No Authentication response received.")
            End If
        Catch ex As Exception
            ' Only the last failure is wrapped, with the original exception kept as the inner
            ' exception. Earlier failures are only logged before the retry.
            If AttemptNumber > TotalAttempts Then Throw New ApplicationException("Authentication failed: " & Account & " " & Email, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, Nothing, TraceEventType.Information)
            ' AttemptNumber and TotalAttempts both flow into the recursive call, so the budget
            ' fixed on the first entry holds for every retry.
            Return GetProjectFormResponse(Account, Email, Password, JobID, JobName, MsgSender, AttemptNumber, TotalAttempts)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Fetches the Wss definition for a project key and form key using the security code. The
    ''' budget and final wrapping follow GetProjectFormResponse, with both keys put into the final
    ''' error message.
    ''' </summary>
    Public Shared Function GetWssByProjectFormResponse(ByVal ProjectKey As String, ByVal FormKey As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, Optional ByRef AttemptNumber As Integer = 1, Optional TotalAttempts As Integer = 0) As String
        Dim response As String = ""
        Dim functionName As String = "GetWssByProjectForm"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            If TotalAttempts = 0 Then TotalAttempts = My.Settings.RequestRetryCount
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getWssByProjectForm(...," & ProjectKey & "," & FormKey & ",2)", functionName, JobID, TraceEventType.Information)
            ' The project and form keys go to the service unchanged; the reply is returned as raw
            ' text for the caller to parse.
            response = webService.getWssByProjectForm(SecurityCode, ProjectKey, FormKey, 2, True)
            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
            ' An empty definition counts as a failure and is retried, so it is not handed back as
            ' a successful result.
            If response = "" Then
                Throw New ApplicationException("No Wss response received.")
            End If
        Catch ex As Exception
            ' The keys in this message identify which definition could not be fetched after all
            ' attempts failed.
            If AttemptNumber > TotalAttempts Then Throw New ApplicationException("Get Wss definition failed: " & ProjectKey & " " & FormKey, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, Nothing, TraceEventType.Information)
            Return GetWssByProjectFormResponse(ProjectKey, FormKey, JobID, JobName, MsgSender, AttemptNumber, TotalAttempts)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' There is no TotalAttempts parameter here: the limit is read from RequestRetryCount at each
    ''' failure. Unlike the authentication calls, an empty reply is returned as is rather than
    ''' retried.
    ''' </summary>
    Public Shared Function GetWebServiceListResponse(ByVal UserName As String, ByVal Password As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetWebServiceListResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getWsIDList2(" & UserName & ",...,2)", functionName, JobID, TraceEventType.Information)
            ' This call authenticates with the user name and password directly, not with the
            ' shared security code.
            response = webService.getWsIDList2(UserName, Password, 2, True)
            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            ' Wraps the final failure with only the function name as its message; the cause stays
            ' in the inner exception.
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetWebServiceListResponse(UserName, Password, JobID, JobName, MsgSender, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Returns the record keys received in a date window. There are three failure paths. A web
    ''' error whose message contains 503 is retried. Any other web error, or a reply the proxy
    ''' cannot read, comes back as a returned "Server Error: ..." string instead of an exception.
    ''' All other exceptions are retried. Callers therefore need to check the returned text for that
    ''' prefix.
    ''' </summary>
    Public Shared Function GetSubmissionListResponse(ByVal WebServiceID As String, ByVal Password As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetSubmissionListResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            ' Dates go out as month/day/year with 24-hour time under the invariant culture, so the
            ' separators and digits do not change with the machine's regional settings.
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getRecordKeyByReceivedDateRange(" & WebServiceID &
                    ",...," & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & ", " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & ")", functionName, JobID, TraceEventType.Information)
            response = webService.getRecordKeyByReceivedDateRange(WebServiceID, Password, BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture), EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture))

            ' Adds the UTF-8 byte size of the reply to the caller's running total. This happens
            ' only after the call returns, so failed attempts and the error strings built in the
            ' catch clauses add nothing.
            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Net.WebException
            'maintenance message from server
            If ex.Message.Contains("503") Then
                'retry during maintenance
                If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName & vbNewLine & "WebserviceID: " & WebServiceID & vbNewLine & "BeginDate: " & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & "EndDate: " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture), ex)
                'For Validating Certificate Erros (sporadic)
                'Could not create SSL/TLS secure channel
                If Not Internet.IsConnected() Then Throw
                LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
                ' The 503 branch retries through GetService, which waits up to
                ' RequestRetryWaitSeconds before each back-end attempt, giving the server time to
                ' finish maintenance before the next request.
                Return GetSubmissionListResponse(WebServiceID, Password, BeginDate, EndDate, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
            Else
                ' A non-503 web error is not retried. If offline it is rethrown; otherwise it
                ' becomes a returned message built from the server-error resource, the arguments,
                ' and the exception text.
                If Not Internet.IsConnected() Then Throw
                response = "Server Error: " & My.Resources.General.ErrorServer & vbNewLine & functionName & vbNewLine & "WebserviceID: " & WebServiceID & vbNewLine & "BeginDate: " & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & "EndDate: " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & ex.Message
            End If
        Catch ex As InvalidOperationException
            ' The order of the Catch clauses matters. WebException derives from
            ' InvalidOperationException, so the WebException clause must stay above this one to
            ' keep its 503 retry. This clause then handles only the other invalid-operation
            ' errors, which become a returned message without a retry.
            response = "Server Error: " & My.Resources.General.ErrorServer & vbNewLine & functionName & vbNewLine & "WebserviceID: " & WebServiceID & vbNewLine & "BeginDate: " & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & "EndDate: " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & ex.Message
            'Response string cannot be parsed
        Catch ex As Exception
            ' The window dates go into the final error so that the failed range can be found and
            ' requested again.
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName & vbNewLine & "WebserviceID: " & WebServiceID & vbNewLine & "BeginDate: " & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & "EndDate: " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture), ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetSubmissionListResponse(WebServiceID, Password, BeginDate, EndDate, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Returns the keys of records edited in the date window. Unlike the received-date list, it has
    ''' no separate WebException clause, so its error behaviour differs even though the request
    ''' shape is the same.
    ''' </summary>
    Public Shared Function GetEditListResponse(ByVal WebServiceID As String, ByVal Password As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal MarkAsRead As Boolean, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetEditListResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getRecordKeyByEditedDateRange(" & WebServiceID &
                    ",...," & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & ", " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & ")", functionName, JobID, TraceEventType.Information)
            ' The service receives the same month/day/year 24-hour strings as the received-date
            ' list, so both windows are read the same way.
            response = webService.getRecordKeyByEditedDateRange(WebServiceID, Password, BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture), EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture))

            ' Counted only after a reply arrives; error strings produced in the catch are not
            ' added to the total.
            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As InvalidOperationException
            ' WebException is an InvalidOperationException, so every web error lands in this
            ' clause and comes back as a "Server Error:" string without a retry or connectivity
            ' check. Unlike the received-date list, this string leaves out the server-error
            ' resource text.
            response = "Server Error: " & functionName & vbNewLine & "WebserviceID: " & WebServiceID & vbNewLine & "BeginDate: " & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & "EndDate: " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & ex.Message
            'Response string cannot be parsed
        Catch ex As Exception
            ' Any remaining exceptions are retried up to RequestRetryCount, then wrapped with the
            ' ID and the window.
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName & vbNewLine & "WebserviceID: " & WebServiceID & vbNewLine & "BeginDate: " & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & "EndDate: " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture), ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetEditListResponse(WebServiceID, Password, BeginDate, EndDate, MarkAsRead, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Returns the keys of records deleted within the date window. Its error handling matches
    ''' GetEditListResponse: web errors and unreadable replies come back as text, and everything
    ''' else is retried.
    ''' </summary>
    Public Shared Function GetDeleteListResponse(ByVal WebServiceID As String, ByVal Password As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetDeleteListResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getDeletedRecordKeyByDateRange(" & WebServiceID &
                    ",...," & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & ", " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & ")", functionName, JobID, TraceEventType.Information)
            ' The delete list uses its own service method but the same ID, password and
            ' date-string arguments as the other two list calls.
            response = webService.getDeletedRecordKeyByDateRange(WebServiceID, Password, BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture), EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture))

            ' Counts the bytes of the returned key list only when the call succeeds.
            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As InvalidOperationException
            response = "Server Error: " & functionName & vbNewLine & "WebserviceID: " & WebServiceID & vbNewLine & "BeginDate: " & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & "EndDate: " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & ex.Message
            'Response string cannot be parsed
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName & vbNewLine & "WebserviceID: " & WebServiceID & vbNewLine & "BeginDate: " & BeginDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture) & vbNewLine & "EndDate: " & EndDate.ToString("MM/dd/yyyy HH:mm:ss", InvariantCulture), ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetDeleteListResponse(WebServiceID, Password, BeginDate, EndDate, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Downloads one record's data by its key. Errors reported inside an otherwise successful reply
    ''' become exceptions, so they either stop the job at once (over-quota, bad credentials) or are
    ''' retried like transport failures.
    ''' </summary>
    Public Shared Function GetSubmissionResponse(ByVal WebServiceID As String, ByVal Password As String, ByVal RecordKey As String,
        ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByVal IsEdit As Boolean, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetSubmissionResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getDataByRecordKey9(" & WebServiceID & ",...," & RecordKey & ",2,0,0)", functionName, JobID, TraceEventType.Information)
            ' The log line shows the numeric arguments sent (2, 0, 0); each one is followed by
            ' True in the proxy call.
            response = webService.getDataByRecordKey9(WebServiceID, Password, RecordKey, 2, True, 0, True, 0, True)
            ' CheckPayloadForError returns a non-empty message when the reply reports an error.
            ' Throwing it puts that message in ex.Message, where the catch compares it against the
            ' two cases that must not be retried.
            Dim payloadError As String = DFParser.CheckPayloadForError(response, True)
            If payloadError <> "" Then Throw New ApplicationException(payloadError)

            ' Counted after the payload error check, so replies that report an error do not add to
            ' the byte total.
            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            ' Only the first 2000 characters of the record are logged, which keeps debug logs
            ' bounded for large submissions.
            If Vars.Inst.Debug Then LogHelper.Log(Left(response, 2000), functionName, JobID, TraceEventType.Information)
            ' The blank check comes after the byte count. An empty reply adds 0 bytes and is then
            ' retried like any other failure.
            If response = "" Then Throw New ApplicationException("Blank submission received.")
        Catch ex As Exception
            ' Over-quota and bad credentials are matched by exact message text and thrown at once,
            ' skipping the retry waits. The match depends on the reported error text being exactly
            ' the resource string or "Bad credentials".
            If ex.Message = My.Resources.General.WebServiceErrorOverQuota Then
                Throw New ApplicationException(functionName & " - WebserviceID: " & WebServiceID & vbNewLine & "RecordKey: " & RecordKey, ex)
            End If
            If ex.Message = "Bad credentials" Then
                Throw New ApplicationException(functionName & " - WebserviceID: " & WebServiceID & vbNewLine & "RecordKey: " & RecordKey, ex)
            End If
            ' The wrapped message carries the web-service ID and record key, so the record that
            ' could not be fetched can be identified.
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName & " - WebserviceID: " & WebServiceID & vbNewLine & "RecordKey: " & RecordKey, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetSubmissionResponse(WebServiceID, Password, RecordKey, JobID, JobName, MsgSender, IsEdit, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Requests unread records, passing NumberOfRecords as the count argument alongside the fixed
    ''' values 2 and 1. Reply bytes are added to the ByRef total on success.
    ''' </summary>
    Public Shared Function GetUnreadResponse(ByVal WebServiceID As String, ByVal Password As String, ByVal NumberOfRecords As Integer, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetUnreadResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getUnReadData(" & WebServiceID & ",...,2," & NumberOfRecords.ToString & ",1)", functionName, JobID, TraceEventType.Information)
            ' Each numeric argument here is followed by True in the proxy call, matching the
            ' pattern of the other numeric requests in this class.
            response = webService.getUnReadData(WebServiceID, Password, 2, True, NumberOfRecords, True, 1, True)

            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            ' An empty reply is returned as is; only exceptions lead to retries.
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName & " - WebserviceID: " & WebServiceID, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetUnreadResponse(WebServiceID, Password, NumberOfRecords, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Makes two service calls per record: mark the record key as read, then delete by record ID.
    ''' recordCount is passed to both calls and checked after the Try to decide between success and
    ''' a delete error.
    ''' </summary>
    Public Shared Function DeleteSubmission(ByVal Submission As DFObjects.Submission, ByVal Result As JobResult, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, Optional ByRef AttemptNumber As Integer = 1) As Boolean
        Dim functionName As String = "DeleteSubmission"
        Dim recordCount As Integer
        Try
            ' When stopping, nothing is sent and recordCount stays 0, so the function falls
            ' through to return True.
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " markUnReadDataAsRead(" & Submission.RecordKey & ")", functionName, JobID, TraceEventType.Information)
            webService.markUnReadDataAsRead(Submission.RecordKey, recordCount, True)
            If Vars.Inst.Debug Then LogHelper.Log("Request completed", functionName, JobID, TraceEventType.Information)
            ' Written even without Debug, so every delete request sent leaves a log entry.
            LogHelper.Log(webService.Url & " deleteData(" & Submission.RecordID & ")", functionName, JobID, TraceEventType.Information)
            webService.deleteData(Submission.RecordID, recordCount, True)
            If Vars.Inst.Debug Then LogHelper.Log("RequestCompleted", functionName, JobID, TraceEventType.Information)
            ' Counted only after both calls return without an exception. A retry that later
            ' succeeds counts once, because the failed attempt never reached this line.
            Result.IncrementSubmissionRemoveCount()
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName & " RecordID: " & Submission.RecordID, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            ' A retry repeats both calls, including the mark-as-read, and returns the recursive
            ' result directly. The recordCount check below therefore runs only in the call that
            ' completed.
            Return DeleteSubmission(Submission, Result, JobID, JobName, MsgSender, AttemptNumber)
        End Try
        ' 0 and -2 are the accepted counts. Any other value raises the delete-error message with
        ' the record ID, even though the remove count was already incremented above.
        If recordCount = 0 Or recordCount = -2 Then
            Return True
        Else
            Throw New ApplicationException(String.Format(My.Resources.General.DeleteError, Submission.RecordID))
        End If
    End Function

    ''' <summary>
    ''' Retrieves form templates with user credentials. An empty reply is returned, and exceptions
    ''' follow the standard retry with the final failure wrapped under the function name.
    ''' </summary>
    Public Shared Function GetFormTemplateResponse(ByVal UserName As String, ByVal Password As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetFormTemplateResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getFormTemplate2(" & UserName & ", ...)", functionName, JobID, TraceEventType.Information)
            ' Takes only the user name and password, with none of the numeric arguments used by
            ' the other list calls.
            response = webService.getFormTemplate2(UserName, Password)
            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetFormTemplateResponse(UserName, Password, JobID, JobName, MsgSender, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Fetches an attachment as a stream without the service proxy or any retry. Edits always
    ''' download from ImageUrl. Otherwise the archived copy is tried first, and the URL is used only
    ''' when the archive stream is empty. Only downloaded bytes are counted and saved, so a file
    ''' read from the archive is not saved again.
    ''' </summary>
    Public Shared Function GetImageResponse(ByVal ImageUrl As String, ByVal RecordId As String, ByVal Archive As Boolean, ByVal JobID As Guid, ByVal IsEdit As Boolean, ByRef ImageBytes As Double, ByVal TemplateKey As String) As System.IO.MemoryStream
        Dim memStream As System.IO.MemoryStream
        Dim fileName As String = ""
        Dim isDownload As Boolean = False

        If IsEdit Then
            If Vars.Inst.Debug Then LogHelper.Log("Downloading (edit) " & ImageUrl, "Attachment", JobID, TraceEventType.Information)
            ' The request result is cast to MemoryStream. Nothing means no response; that is
            ' logged and the Nothing is passed through to the caller.
            memStream = CType(SharedRequest.ExecuteRequest(ImageUrl, True, "", "", "", "", ""), System.IO.MemoryStream)
            If memStream Is Nothing Then LogHelper.Log("No response at " & ImageUrl, "Attachment", JobID, TraceEventType.Information)
            isDownload = True
        Else
            ' The file name taken from the URL is the archive lookup key within this job and
            ' record.
            fileName = DFTransform.GetFileNameFromUrl(ImageUrl, JobID)
            memStream = FileHelper.GetFileFromArchive(JobID, RecordId, fileName)
            ' A zero-length archive stream means there is no archived copy, so only then is the
            ' URL downloaded.
            If memStream.Length = 0 Then
                If Vars.Inst.Debug Then LogHelper.Log("Downloading " & ImageUrl, "Attachment", JobID, TraceEventType.Information)
                memStream = CType(SharedRequest.ExecuteRequest(ImageUrl, True, "", "", "", "", ""), System.IO.MemoryStream)
                If memStream Is Nothing Then LogHelper.Log("No response at " & ImageUrl, "Attachment", JobID, TraceEventType.Information)
                isDownload = True
            End If
        End If

        'added for using handle archived attachment from sybase adaptor
        If isDownload AndAlso Not memStream Is Nothing Then ImageBytes = ImageBytes + memStream.Length

        ' Saves only fresh downloads, and only when Archive is set. The edit path never set
        ' fileName, so it is derived from the URL here. A non-blank TemplateKey becomes a prefix:
        ' with TemplateKey "T1" and URL file name "photo.jpg", the saved name is "T1$$photo.jpg".
        If Archive And isDownload AndAlso memStream IsNot Nothing Then
            If fileName = "" Then fileName = DFTransform.GetFileNameFromUrl(ImageUrl, JobID)

            'For reprocessing from 18.5.5, if TemplateKey is supplied, used it as file prefix to prevent name clash (within RecordID directory)
            If Not String.IsNullOrWhiteSpace(TemplateKey) Then fileName = TemplateKey & "$$" & fileName
            'SaveAttachment handles duplicate file name
            FileHelper.SaveAttachment(JobID, RecordId, fileName, memStream)
        End If
        ' Rewinds the stream so the caller reads from the start, whatever position the download or
        ' save left it at.
        If Not memStream Is Nothing Then memStream.Position = 0
        Return memStream
    End Function

    ''' <summary>
    ''' Requests a PDF report for a record, choosing getPdfReport when no template key is given and
    ''' getPdfReport4 otherwise. The proxy is disposed by Using at the end of each attempt; retries
    ''' build a new one through GetService.
    ''' </summary>
    Public Shared Function GetPdfReport(ByVal RecordKey As String, ByVal RecordId As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByVal IsEdit As Boolean, ByVal TemplateKey As String, ByVal TaskKey As String, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetPdfReport"
        ' An empty task key becomes a single space before the first attempt, so getPdfReport4
        ' always receives a non-empty task key. Retries pass the space along.
        If TaskKey = "" Then TaskKey = " "

        Try
            If Vars.Inst.EndJobs Then Exit Try

            ' response is still "" at this point on every entry, so the request is always made.
            If response = "" Then
                Using webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
                    If TemplateKey = "" Then
                        If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getPdfReport(...," & RecordKey & ")", functionName, JobID, TraceEventType.Information)
                        ' Without a template the service is asked for the record's report by key
                        ' alone.
                        response = webService.getPdfReport(SecurityCode, RecordKey)
                    Else
                        If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getPdfReport4(...," & RecordKey & "," & TemplateKey & "," & TaskKey & ")", functionName, JobID, TraceEventType.Information)
                        'Rev22004 - Added the task key to gather the specific data from the specified report...
                        response = webService.getPdfReport4(SecurityCode, RecordKey, TemplateKey, TaskKey)
                    End If
                    If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
                End Using
            End If
        Catch ex As Exception
            ' Wraps the final failure under the function name; the record key appears only in the
            ' debug log.
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetPdfReport(RecordKey, RecordId, JobID, JobName, MsgSender, IsEdit, TemplateKey, TaskKey, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Returns an Excel report for a record. For non-edits the archived report is tried first; the
    ''' service is called when that yields nothing or for any edit. Template choice and proxy
    ''' disposal match GetPdfReport.
    ''' </summary>
    Public Shared Function GetExcelReport(ByVal RecordKey As String, ByVal RecordId As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByVal IsEdit As Boolean, ByVal TemplateKey As String, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetExcelReport"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            If Not IsEdit Then
                ' A non-empty archived report is returned without contacting the service.
                response = FileHelper.GetExcelReportFromArchive(JobID, RecordId)
            End If
            ' The service is called only when the archive gave nothing, or always for edits. An
            ' empty service reply is returned as is.
            If response = "" Then
                Using webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
                    If TemplateKey = "" Then
                        If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getExcelReport(...," & RecordKey & ")", functionName, JobID, TraceEventType.Information)
                        response = webService.getExcelReport(SecurityCode, RecordKey)
                    Else
                        If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getExcelReport2(...," & RecordKey & "," & TemplateKey & ")", functionName, JobID, TraceEventType.Information)
                        ' With a template key, getExcelReport2 receives it alongside the record
                        ' key; unlike the PDF call, no task key is involved.
                        response = webService.getExcelReport2(SecurityCode, RecordKey, TemplateKey)
                    End If
                    If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
                End Using
            End If
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetExcelReport(RecordKey, RecordId, JobID, JobName, MsgSender, IsEdit, TemplateKey, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Lists the report templates for a web-service ID. It uses the same Using-disposed proxy and
    ''' standard retry as the report calls.
    ''' </summary>
    Public Shared Function GetReportTemplates(ByVal WebServiceID As String, ByVal Password As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetReportTemplates"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Using webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
                If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getReportTemplates(" & WebServiceID & ",...)", functionName, JobID, TraceEventType.Information)
                response = webService.getReportTemplates(WebServiceID, Password)
                If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
            End Using
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetReportTemplates(WebServiceID, Password, JobID, JobName, MsgSender, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Deletes lookup-table data identified by LookupKey. IsFinalRequest is sent as 0 or 1 through
    ''' Convert.ToInt32, so True becomes 1.
    ''' </summary>
    Public Shared Function GetDeleteLookupResponse(ByVal UserName As String, ByVal Password As String, ByVal AccountName As String, ByVal LookupKey As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByVal IsFinalRequest As Boolean, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetDeleteLookupResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " deleteLookupTableData3(" & UserName & ", ..., " & LookupKey & ", 2, " & System.Convert.ToInt32(IsFinalRequest) & ")", functionName, JobID, TraceEventType.Information)
            ' The same 0 or 1 conversion used in the debug line is sent to the service, so the log
            ' shows the exact value passed.
            response = webService.deleteLookupTableData3(UserName, Password, LookupKey, 2, True, System.Convert.ToInt32(IsFinalRequest), True)
            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
            ' A reply that reports an error becomes an exception after a one-second pause, so
            ' server-side rejections take the same retry path, with GetService's longer waits, as
            ' network failures.
            Dim payloadError As String = DFParser.CheckPayloadForError(response, True)
            If payloadError <> "" Then
                Sleep(1000)
                Throw New System.Exception(payloadError)
            End If
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetDeleteLookupResponse(UserName, Password, AccountName, LookupKey, JobID, JobName, MsgSender, IsFinalRequest, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Appends rows to the lookup table identified by LookupKey. The payload is sent as is on the
    ''' first attempt. After that attempt fails, it goes through SharedRequest.CleanPayload, and the
    ''' cleaned text is what every later retry sends.
    ''' </summary>
    Public Shared Function GetAppendLookupResponse(ByVal UserName As String, ByVal Password As String, ByVal AccountName As String, ByVal LookupName As String, ByVal LookupKey As String, ByVal Description As String, ByVal Payload As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByVal IsFinalRequest As Boolean, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetAppendLookupResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            ' The debug line includes the whole payload, so debug logs grow with the size of the
            ' data being appended.
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " appendLookupTableData3(" & UserName & ", ..., " & LookupName &
                    ", " & Description & ", " & LookupKey & ", " & Payload & ", 2, " & System.Convert.ToInt32(IsFinalRequest) & ")", functionName, JobID, TraceEventType.Information)
            response = webService.appendLookupTableData3(UserName, Password, LookupName, Description, LookupKey, Payload, 2, True, System.Convert.ToInt32(IsFinalRequest), True)

            ' Counts the bytes sent (the payload), not the reply, and does so before the error
            ' check. Every attempt that gets a reply adds the payload size again, including
            ' rejected ones.
            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(Payload)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
            Dim payloadError As String = DFParser.CheckPayloadForError(response, True)
            If payloadError <> "" Then
                Sleep(1000)
                Throw New System.Exception(payloadError)
            End If
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            ' AttemptNumber is 2 right after a first attempt fails, because GetService raised it
            ' from the default of 1, so cleaning happens once per chain. The cleaned Payload is
            ' passed into the recursive call and stays cleaned for attempts 3 onward.
            If AttemptNumber = 2 Then Payload = SharedRequest.CleanPayload(Payload, functionName, JobID)
            Return GetAppendLookupResponse(UserName, Password, AccountName, LookupName, LookupKey, Description, Payload, JobID, JobName, MsgSender, IsFinalRequest, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Creates a new lookup table. It uses the append call's pattern of error-to-exception,
    ''' one-time payload cleaning and payload byte counting, and also sends EncryptOnServer as 0 or
    ''' 1.
    ''' </summary>
    Public Shared Function GetCreateLookupResponse(ByVal UserName As String, ByVal Password As String, ByVal AccountName As String, ByVal LookupName As String, ByVal Description As String, ByVal Payload As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByVal IsFinalRequest As Boolean, ByRef StringBytes As Double, ByVal EncryptOnServer As Boolean, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetCreateLookupResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " addLookupTableData3(" & AccountName & ", " & UserName & ", ..., " & LookupName & ", " & Description & ", " & Payload & ", 2, " & System.Convert.ToInt32(IsFinalRequest) & "," & System.Convert.ToInt32(EncryptOnServer) & ")", functionName, JobID, TraceEventType.Information)
            ' Unlike append and update, the account name is sent to the service as the first
            ' argument.
            response = webService.addLookupTableData3(AccountName, UserName, Password, LookupName, Description, Payload, 2, True, System.Convert.ToInt32(IsFinalRequest), True, System.Convert.ToInt32(EncryptOnServer), True)

            ' Payload bytes are added before the reply is checked, so a rejected create still adds
            ' to the total.
            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(Payload)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
            Dim payloadError As String = DFParser.CheckPayloadForError(response, True)
            If payloadError <> "" Then
                Sleep(1000)
                Throw New Exception(payloadError)
            End If
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            ' The cleaned payload replaces the original only for this chain's later retries; the
            ' caller's string is untouched because Payload is ByVal.
            If AttemptNumber = 2 Then Payload = SharedRequest.CleanPayload(Payload, functionName, JobID)
            Return GetCreateLookupResponse(UserName, Password, AccountName, LookupName, Description, Payload, JobID, JobName, MsgSender, IsFinalRequest, StringBytes, EncryptOnServer, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Replaces data in the lookup table identified by LookupKey, following the append call's
    ''' pattern for errors, cleaning and byte counting.
    ''' </summary>
    Public Shared Function GetUpdateLookupResponse(ByVal UserName As String, ByVal Password As String, ByVal AccountName As String, ByVal LookupName As String, ByVal Description As String, ByVal LookupKey As String, ByVal Payload As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByVal IsFinalRequest As Boolean, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetUpdateLookupResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " updateLookupTableData3(" & UserName & ", ..., " & LookupName & ", " & Description & ", " & LookupKey & ", " & Payload & ", 2, " & System.Convert.ToInt32(IsFinalRequest) & ")", functionName, JobID, TraceEventType.Information)
            response = webService.updateLookupTableData3(UserName, Password, LookupName, Description, LookupKey, Payload, 2, True, System.Convert.ToInt32(IsFinalRequest), True)

            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(Payload)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
            ' A reply that reports an error triggers a one-second pause and then an exception,
            ' which leads to a retry or the final wrapped failure.
            Dim payloadError As String = DFParser.CheckPayloadForError(response, True)
            If payloadError <> "" Then
                Sleep(1000)
                Throw New Exception(payloadError)
            End If
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            ' Cleaning is done on the second attempt only; later failures reuse the
            ' already-cleaned payload.
            If AttemptNumber = 2 Then Payload = SharedRequest.CleanPayload(Payload, functionName, JobID)
            Return GetUpdateLookupResponse(UserName, Password, AccountName, LookupName, Description, LookupKey, Payload, JobID, JobName, MsgSender, IsFinalRequest, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Lists the account's lookup tables. Reply bytes are counted on success, and only exceptions
    ''' cause retries.
    ''' </summary>
    Public Shared Function GetLookupTablesResponse(ByVal UserName As String, ByVal Password As String, ByVal AccountName As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetLookupTablesResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getLookupTableList(" & AccountName & ", " & UserName & ", ..., 2)", functionName, JobID, TraceEventType.Information)
            ' Sends account name, user name and password, plus the fixed value 2.
            response = webService.getLookupTableList(AccountName, UserName, Password, 2, True)

            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetLookupTablesResponse(UserName, Password, AccountName, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Sends a dispatch payload and counts the payload's bytes. Unlike the lookup writes, the reply
    ''' is not checked for a reported error and the payload is never cleaned, so the caller
    ''' interprets the returned text.
    ''' </summary>
    Public Shared Function GetDispatchResponse(ByVal Payload As String, ByVal WebServiceID As String, ByVal Password As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetDispatchResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " submissionDispatch2(" & WebServiceID & ", ...," & Payload & ")", functionName, JobID, TraceEventType.Information)
            response = webService.submissionDispatch2(WebServiceID, Password, Payload)

            ' Counted after the call returns, so a send that throws adds nothing to the total.
            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(Payload)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetDispatchResponse(Payload, WebServiceID, Password, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Lists dispatches filtered by the status enum, which is passed directly to the proxy; the log
    ''' shows its name through ToString.
    ''' </summary>
    Public Shared Function GetDispatchListResponse(ByVal DispatchStatus As Model.SharedConstants.DispatchStatus, ByVal WebServiceID As String, ByVal Password As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetDispatchListResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " listDispatch(" & WebServiceID & ", ..." & DispatchStatus.ToString & ", 2)", functionName, JobID, TraceEventType.Information)
            response = webService.listDispatch(WebServiceID, Password, DispatchStatus, True, 2, True)

            ' Reply bytes are added only after a successful call.
            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetDispatchListResponse(DispatchStatus, WebServiceID, Password, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Looks up one dispatch's status by its key. The call takes only the key, with no ID or
    ''' password.
    ''' </summary>
    Public Shared Function GetDispatchStatusResponse(ByVal DispatchKey As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetDispatchStatusResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getDispatchStatusByRecordKey(" & DispatchKey & ")", functionName, JobID, TraceEventType.Information)
            ' The reply is returned raw; its bytes are counted before the debug log.
            response = webService.getDispatchStatusByRecordKey(DispatchKey)

            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetDispatchStatusResponse(DispatchKey, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Lists the mobile units for an account using user credentials. Unlike most list calls, it
    ''' keeps no byte count.
    ''' </summary>
    Public Shared Function GetMobileUnitsResponse(ByVal Account As String, ByVal UserName As String, ByVal Password As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        Dim functionName As String = "GetMobileUnitsResponse"
        Try

            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getMobileUnits(" & Account & ", " & UserName & ", ..., 2)", functionName, JobID, TraceEventType.Information)
            response = webService.getMobileUnits(Account, UserName, Password, 2, True)
            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetMobileUnitsResponse(Account, UserName, Password, JobID, JobName, MsgSender, AttemptNumber)
        End Try
        Return response
    End Function


    ''' <summary>
    ''' Fetches GPS points for one mobile unit within a time window. Dates use year-month-day with
    ''' 24-hour time here, unlike the month/day/year form of the record-list calls, so the two
    ''' formats are not interchangeable.
    ''' </summary>
    Public Shared Function GetGpsTracksResponse(ByVal Account As String, ByVal UserName As String, ByVal Password As String, ByVal MobileKey As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal Format As Integer, ByVal JobID As System.Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByRef StringBytes As Double, Optional ByRef AttemptNumber As Integer = 1) As String
        Dim response As String = ""
        ' This label, not the method name, is what appears in logs and wrapped errors for this
        ' call.
        Dim functionName As String = "GetGPSTrackingPointsResponse"
        Try
            If Vars.Inst.EndJobs Then Exit Try
            Dim webService As FormServiceService = GetService(JobID, JobName, MsgSender, AttemptNumber)
            If Vars.Inst.Debug Then LogHelper.Log(webService.Url & " getGPSTrackingPoints(" & Account & ", " & UserName & ", ..." & MobileKey & ", " & BeginDate.ToString("yyyy-MM-dd HH:mm:ss", InvariantCulture) & ", " & EndDate.ToString("yyyy-MM-dd HH:mm:ss", InvariantCulture) & ", " & Format & ")", functionName, JobID, TraceEventType.Information)
            ' Format is passed through unchanged as the integer the caller supplies.
            response = webService.getGPSTrackingPoints(Account, UserName, Password, MobileKey, BeginDate.ToString("yyyy-MM-dd HH:mm:ss", InvariantCulture), EndDate.ToString("yyyy-MM-dd HH:mm:ss", InvariantCulture), Format, True)

            StringBytes = StringBytes + Encoding.UTF8.GetByteCount(response)

            If Vars.Inst.Debug Then LogHelper.Log(response, functionName, JobID, TraceEventType.Information)
        Catch ex As Exception
            If AttemptNumber > My.Settings.RequestRetryCount Then Throw New ApplicationException(functionName, ex)
            'For Validating Certificate Erros (sporadic)
            'Could not create SSL/TLS secure channel
            If Not Internet.IsConnected() Then Throw
            LogHelper.Log(ex.Message, functionName, JobID, TraceEventType.Information)
            Return GetGpsTracksResponse(Account, UserName, Password, MobileKey, BeginDate, EndDate, Format, JobID, JobName, MsgSender, StringBytes, AttemptNumber)
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Per-attempt setup shared by all proxy-based calls. It raises the caller's counter, chooses
    ''' the endpoint and timeout, pauses before retries, and attaches proxy settings for the chosen
    ''' URL. It returns Nothing instead of a proxy when EndJobs is set by the end.
    ''' </summary>
    Private Shared Function GetService(JobID As Guid, JobName As String, MsgSender As MessageSender, ByRef AttemptNumber As Integer) As FormServiceService
        ' Incremented first, through ByRef, so the caller's counter already includes this attempt:
        ' a new call enters with 1 and leaves with 2.
        AttemptNumber += 1
        Dim ws As New FormServiceService()
        ' Only the first attempt (value 2) uses the front-end URL and timeout; every retry goes to
        ' the back-end URL.
        If AttemptNumber = 2 Then
            ws.Url = Vars.Inst.Vals.FrontEndUrl
            ' The timeout is in milliseconds; for example, 5 minutes gives 5 * 60 * 1000 = 300000.
            ws.Timeout = Vars.Inst.Vals.FrontEndTimeOutMinutes * 60 * 1000
        Else
            ws.Url = Vars.Inst.Vals.BackEndUrl
            ws.Timeout = Vars.Inst.Vals.BackEndTimeOutMinutes * 60 * 1000
        End If

        If AttemptNumber > 2 Then
            ' The wait grows by 15 seconds per retry and is capped by RequestRetryWaitSeconds.
            ' AttemptNumber 3 waits 15 s and 4 waits 30 s; with a cap of 20, attempt 4 waits 20 s
            ' instead.
            Dim sleepSeconds As Integer = (AttemptNumber - 2) * 15
            If sleepSeconds > My.Settings.RequestRetryWaitSeconds Then sleepSeconds = My.Settings.RequestRetryWaitSeconds

            ' AttemptNumber - 1 is the 1-based number of the attempt about to run, so the status
            ' for AttemptNumber 3 reports attempt 2 together with the wait in seconds.
            If MsgSender IsNot Nothing Then MsgSender.PostStatus(String.Format(My.Resources.General.WebServiceRequestRetry, JobName, sleepSeconds, AttemptNumber - 1), JobID)
            ' Sleeps in one-second steps, so a stop request through EndJobs cuts the wait short
            ' within about a second instead of blocking for the whole delay.
            For ipx As Integer = 0 To sleepSeconds - 1
                If Vars.Inst.EndJobs Then Exit For
                Sleep(1000)
            Next
            ' The restart status is skipped when the wait was cut short by a stop.
            If Vars.Inst.EndJobs = False AndAlso MsgSender IsNot Nothing Then MsgSender.PostStatus(String.Format(My.Resources.General.WebServiceRequestRestart, JobName, AttemptNumber - 1), JobID)
        End If

        'changed for C# deugging (get the proxy to show in HTTP debug window)
        ws.Proxy = Proxy.GetProxy(ws.Url, JobID, Vars.Inst.Vals, True)

        ' The proxy setting above is looked up for the URL just chosen, so URL selection must come
        ' before it. EndJobs is checked again after the pause, so a stop requested while waiting
        ' yields Nothing rather than a ready proxy.
        If Vars.Inst.EndJobs Then
            Return Nothing
        Else
            Return ws
        End If
    End Function

End Class
