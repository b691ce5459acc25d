' Wraps a QBFC session with a QuickBooks company file. The constructor opens the connection and
' session, then builds two request sets at the highest qbXML version that both QuickBooks and the
' MaxQBFCVersion setting allow. Callers take a set from GetMsgSetRequest or GetTempMsgSetRequest,
' fill it, and pass it to ProcessSingleRequest, which runs it on the same session manager and
' turns the first response's status into a result, Nothing or an exception. Connect must run
' before SetMsgSetRequest, because the version query needs a live session. Vars.Inst.EndJobs is
' checked around connecting and around each request, so a stop signal cuts the work short.
Imports System.Runtime.InteropServices

Public Class QBConnection

  Private _IsConnected As Boolean = False
  ''' <summary>
  ''' Major and minor qbXML version used for both request sets; SetMsgSetRequest fills the major
  ''' part and always sets the minor part to 0.
  ''' </summary>
  Private qbXMLMajorVer As Int16 = 0
  Private qbXMLMinorVer As Int16 = 0
  Private sessionManager As QBFC13Lib.QBSessionManager
  Private msgSetRequest As QBFC13Lib.IMsgSetRequest
  Private tempMsgSetRequest As QBFC13Lib.IMsgSetRequest
  ''' <summary>
  ''' Country code passed to every CreateMsgSetRequest call, including the one-off version query.
  ''' </summary>
  Dim country As String = "US"
  Private appId As String = "Sync And Save"
  Private _Company As String
  Private _JobID As Guid
  ''' <summary>
  ''' When True, the constructor only stores the company and job, and IsConnected reports True
  ''' without any session.
  ''' </summary>
  Public simulateConnection As Boolean = False

#Region "Disable No Disk Error"

  ''' <summary>
  ''' Flag values for the Win32 SetErrorMode and GetErrorMode calls; the Flags attribute lets them
  ''' be combined with Or.
  ''' </summary>
  <Flags()>
  Enum ErrorModes As UInteger
    SYSTEM_DEFAULT = &H0
    SEM_FAILCRITICALERRORS = &H1
    SEM_NOALIGNMENTFAULTEXCEPT = &H4
    SEM_NOGPFAULTERRORBOX = &H2
    SEM_NOOPENFILEERRORBOX = &H8000
  End Enum

  <DllImport("kernel32.dll")>
  Private Shared Function SetErrorMode(ByVal uMode As ErrorModes) As ErrorModes
  End Function

  <DllImport("kernel32.dll")>
  Private Shared Function GetErrorMode() As ErrorModes
  End Function

#End Region

  Public Sub New(Company As String, JobID As Guid)
    Try
      ' Runs in its own Try, so a failure to change the error mode is only logged and never stops
      ' the connection.
      SetError()
    Catch ex As Exception
      LogHelper.Log(ex, "Disable No Disk Error", JobID)
    End Try
    Try
      ' A pending stop leaves the object unconnected without throwing, and IsConnected then
      ' reports False.
      If Vars.Inst.EndJobs Then Exit Sub
      If simulateConnection Then
        _Company = Company
        _JobID = JobID
      Else
        Connect(Company, JobID)
        ' A stop may have been requested while Connect waited on QuickBooks, so the fresh session
        ' is closed before leaving.
        If Vars.Inst.EndJobs Then
          Disconnect()
          Exit Sub
        End If
        ' Each call queries the host version again and replaces one of the two request set fields.
        SetMsgSetRequest(JobID, False)
        SetMsgSetRequest(JobID, True)
      End If
    Catch comEx As COMException
      Disconnect()
      If comEx.ErrorCode = -2147221164 Then 'The specified class is not registered
        Throw New ApplicationException("Some required QuickBooks components do not apear to be installed.  Please follow the directions found here: http://support.example/knowledgebase/articles/218826-submissions-exporting-to-quickbooks", comEx)
      ElseIf comEx.ErrorCode = -2147010895 Then
        ' This COM error code gets the same missing-components message as the unregistered-class
        ' case above.
        Throw New ApplicationException("Some required QuickBooks components do not apear to be installed.  Please follow the directions found here: http://support.example/knowledgebase/articles/218826-submissions-exporting-to-quickbooks", comEx)
      Else
        ' Any other COM error is rethrown unchanged, which keeps its stack trace.
        Throw
      End If
    Catch ex As Exception
      Disconnect()
      Throw
    End Try
  End Sub

  Public ReadOnly Property IsConnected() As Boolean
    Get
      If simulateConnection Then Return True
      ' Without a session manager the flag is ignored, so the result is False.
      If sessionManager IsNot Nothing Then
        IsConnected = _IsConnected
      Else
        IsConnected = False
      End If
    End Get
  End Property

  ''' <summary>
  ''' Exposes the raw session manager without checking the session state; it is Nothing after a
  ''' Disconnect that succeeds.
  ''' </summary>
  Public ReadOnly Property Session() As QBFC13Lib.QBSessionManager
    Get
      Return sessionManager
    End Get
  End Property

  Public ReadOnly Property Company() As String
    Get
      ' After connecting, this holds the file name QuickBooks reports, not necessarily the name
      ' passed in.
      Return _Company
    End Get
  End Property

  Public Function GetMsgSetRequest() As QBFC13Lib.IMsgSetRequest
    ' Hands out the one stored request set, so requests appended by one caller remain in it for
    ' the next; returns Nothing when disconnected.
    If (sessionManager IsNot Nothing) And (_IsConnected = True) Then
      GetMsgSetRequest = msgSetRequest
    Else
      GetMsgSetRequest = Nothing
    End If
  End Function

  Public Function GetTempMsgSetRequest() As QBFC13Lib.IMsgSetRequest
    ' Same rule for the second set, which gives a caller a separate batch that does not touch the
    ' main one.
    If (sessionManager IsNot Nothing) And (_IsConnected = True) Then
      GetTempMsgSetRequest = tempMsgSetRequest
    Else
      GetTempMsgSetRequest = Nothing
    End If
  End Function

  Public Sub Disconnect()
    Try
      ' Cleared before the COM calls, so IsConnected reads False even if EndSession or
      ' CloseConnection throws.
      _IsConnected = False
      If sessionManager IsNot Nothing Then
        ' The session is ended before the connection is closed, the reverse of the order in which
        ' Connect opens them.
        sessionManager.EndSession()
        sessionManager.CloseConnection()
        sessionManager = Nothing
      End If
    Catch ex As Exception
      ' Callers see an ApplicationException whose inner exception holds the COM failure;
      ' sessionManager stays set in that case.
      Throw New ApplicationException("QuickBooks Connect", ex)
    End Try
  End Sub

  ''' <summary>
  ''' Reuses the company file name QuickBooks reported, so the same file is reopened; the request
  ''' sets built in the constructor are left as they are.
  ''' </summary>
  Public Sub Reconnect()
    Connect(_Company, _JobID)
  End Sub

  Private Sub Connect(Company As String, JobID As Guid)
    _Company = Company
    _JobID = JobID
    sessionManager = New QBFC13Lib.QBSessionManager
    Try
      Dim prefs As QBFC13Lib.IQBAuthPreferences = sessionManager.QBAuthPreferences
      ' Asks for unattended-mode access and declares that personal data is not needed.
      prefs.PutUnattendedModePref(QBFC13Lib.ENUnattendedModePrefType.umptRequired)
      prefs.PutPersonalDataPref(QBFC13Lib.ENPersonalDataPrefType.pdptNotNeeded)
      Dim authFlags As Long = 0
      ' The three Or steps combine 8, 4 and 2 into 14, which is passed as a single value to
      ' PutAuthFlags.
      authFlags = authFlags Or &H8L
      authFlags = authFlags Or &H4L
      authFlags = authFlags Or &H2L
      prefs.PutAuthFlags(authFlags)
      ' appId is passed as the application ID and the assembly title as the application name.
      sessionManager.OpenConnection(appId, My.Application.Info.Title)

      Try
        ' Only a path ending in .qbw, in any letter case, is passed on; for example a name ending
        ' in .QBW is kept, while one ending in .pdf becomes empty.
        If Company <> "" Then
          If New IO.FileInfo(Company).Extension.ToLower <> ".qbw" Then
            Company = ""
          End If
        End If
      Catch ex As Exception
        ' A path that FileInfo rejects also falls back to an empty name.
        Company = ""
      End Try
      ' An empty name makes QuickBooks use the company file that is already open; omDontCare
      ' accepts whichever open mode that file allows.
      sessionManager.BeginSession(Company, QBFC13Lib.ENOpenMode.omDontCare)
      ' Replaces the requested name with the file that was actually opened, which Reconnect later
      ' reuses.
      _Company = sessionManager.GetCurrentCompanyFileName()
      If Vars.Inst.Debug = True Then LogHelper.Log("Connected to QuickBooks company " & _Company, "QuickBooks Connection", JobID, TraceEventType.Information)
      ' Set last, so a failure at any earlier step leaves the object unconnected.
      _IsConnected = True
    Catch comEx As COMException
      Disconnect()
      If comEx.ErrorCode = -2147220457 Then
        ' Two COM error codes are turned into readable messages; all others are rethrown
        ' unchanged.
        Throw New ApplicationException(My.Resources.General.ErrorQuickBooksStart, comEx)
      ElseIf comEx.ErrorCode = -2147220728 Then
        Throw New ApplicationException("QuickBooks must be installed in order to connect to QuickBooks.", comEx)
      Else
        Throw
      End If
    Catch ex As Exception
      Disconnect()
      Throw
    End Try
  End Sub

  ''' <summary>
  ''' Runs one request set and uses only its first response. It returns Nothing when there is no
  ''' session, when a stop was requested, or when the status code is 1. It returns the response for
  ''' status 0 or a negative warning code, and throws for any other code.
  ''' </summary>
  Public Function ProcessSingleRequest(ByVal requestSet As QBFC13Lib.IMsgSetRequest, ByVal Title As String, ByVal JobID As Guid) As QBFC13Lib.IResponse
    Dim response As QBFC13Lib.IResponse = Nothing
    If sessionManager IsNot Nothing Then
      Try
        ' EndJobs is checked both before and after DoRequests, so a stop during the round trip
        ' discards the answer.
        If Vars.Inst.EndJobs Then Return Nothing
        If Vars.Inst.Debug = True Then
          LogHelper.Log(requestSet.ToXMLString, Title & " Request", JobID, TraceEventType.Information)
        End If
        Dim responseSet As QBFC13Lib.IMsgSetResponse = sessionManager.DoRequests(requestSet)
        If Vars.Inst.EndJobs Then Return Nothing
        ' An empty response list is treated as an error, not as "no data".
        If responseSet Is Nothing OrElse responseSet.ResponseList Is Nothing OrElse responseSet.ResponseList.Count <= 0 Then
          Throw New ApplicationException("No response set returned.")
        Else
          If Vars.Inst.Debug = True Then
            LogHelper.Log(responseSet.ToXMLString, Title & " Response", JobID, TraceEventType.Information)
          End If
        End If
        response = responseSet.ResponseList.GetAt(0)
        If response Is Nothing Then
          Throw New ApplicationException("No response was received from QB for " & Title & " request.")
        Else
          Dim statusCode As Integer = 0
          Dim statusMessage As String = ""
          Dim statusSeverity As String = ""

          ' Each status property is read in its own Try, so one failing read is logged and the
          ' rest still run. A failed StatusCode read leaves 0, and the response is then returned
          ' as a success.
          Try
            statusCode = response.StatusCode
          Catch ex As Exception
            LogHelper.Log(ex, Title & " StatusCode", JobID)
          End Try
          If statusCode <> 0 Then
            Try
              If response.StatusMessage IsNot Nothing Then statusMessage = response.StatusMessage
            Catch ex As Exception
              LogHelper.Log(ex, Title & " StatusMessage", JobID)
            End Try
            Try
              If response.StatusSeverity IsNot Nothing Then statusSeverity = response.StatusSeverity
            Catch ex As Exception
              LogHelper.Log(ex, Title & " StatusSeverity", JobID)
            End Try
          End If
          If statusCode <> 0 Then
            ' Status 1 is logged as information, and the caller gets Nothing instead of the
            ' response.
            If statusCode = 1 Then
              LogHelper.Log("Status Code: " & statusCode & vbCrLf & "Message: " & statusMessage & vbCrLf & "Severity: " & statusSeverity, Title, JobID, TraceEventType.Information)
              response = Nothing
            ElseIf statusCode < 0 Then 'Warning
              LogHelper.Log("Status Code: " & statusCode & vbCrLf & "Message: " & statusMessage & vbCrLf & "Severity: " & statusSeverity, Title & " Request Warning", JobID, TraceEventType.Information)
            Else
              ' Any positive code other than 1, such as 3100, throws with the code, message and
              ' severity in the text.
              Dim errMsg = "Failed QB Request" & vbCrLf & "Status Code: " & statusCode & vbCrLf & "Message: " & statusMessage & vbCrLf & "Severity: " & statusSeverity
              response = Nothing
              Throw New ApplicationException(errMsg)
            End If
          End If
        End If
      Catch ex As Exception
        ' Every failure above, including the exceptions thrown on purpose, reaches the caller
        ' wrapped once more with the title.
        Throw New ApplicationException("Error in " & Title & " Response", ex)
      End Try
    End If
    Return response
  End Function

  ''' <summary>
  ''' Sends a host query built at qbXML 1.0 and returns the highest entry in the supported version
  ''' list; for example, a list of 12.0 and 13.0 gives 13. Returns 0 when there is no session.
  ''' </summary>
  Private Function GetVersion() As Double
    Dim version As Double = 0
    If sessionManager IsNot Nothing Then
      Dim msgSetRequest As QBFC13Lib.IMsgSetRequest = sessionManager.CreateMsgSetRequest(country, 1, 0)
      msgSetRequest.AppendHostQueryRq()
      Dim response As QBFC13Lib.IResponse = sessionManager.DoRequests(msgSetRequest).ResponseList.GetAt(0)
      Dim hostResponse As QBFC13Lib.IHostRet = TryCast(response.Detail, QBFC13Lib.IHostRet)
      Dim versions As QBFC13Lib.IBSTRList = hostResponse.SupportedQBXMLVersionList
      For i As Integer = 0 To versions.Count - 1
        Dim test As Double = Convert.ToDouble(versions.GetAt(i))
        If test > version Then version = test
      Next
    End If
    Return version
  End Function

  Private Sub SetMsgSetRequest(JobID As Guid, forTemp As Boolean)
    Dim maxVersion = GetVersion()
    ' Caps the version at the MaxQBFCVersion setting, so a host at 16 with a setting of 13 gives
    ' 13.0. Below the cap, a host version under 6 throws, and Convert.ToInt16 rounds any other
    ' value to the nearest whole number.
    If maxVersion > My.Settings.MaxQBFCVersion Then
      qbXMLMajorVer = My.Settings.MaxQBFCVersion
      qbXMLMinorVer = 0
    Else
      If maxVersion < 6 Then Throw New ApplicationException("QBFC versions lower than 6 are not supported.")
      qbXMLMajorVer = Convert.ToInt16(maxVersion)
      qbXMLMinorVer = 0
    End If

    If (sessionManager IsNot Nothing) And (qbXMLMajorVer > 0) Then
      If forTemp Then
        tempMsgSetRequest = sessionManager.CreateMsgSetRequest(country, qbXMLMajorVer, qbXMLMinorVer)
        ' roeContinue lets QuickBooks go on with later requests in the set after one fails.
        tempMsgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
      Else
        msgSetRequest = sessionManager.CreateMsgSetRequest(country, qbXMLMajorVer, qbXMLMinorVer)
        msgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
      End If
    End If
  End Sub

  ''' <summary>
  ''' Returns an array of count strings. Elements 0 and 1 receive the multicurrency on/off value and
  ''' the home currency name only when the response carries multicurrency preferences; every other
  ''' element stays Nothing.
  ''' </summary>
  Private Function parsePreferencesQueryRs(ByVal response As QBFC13Lib.IResponse, ByVal count As Integer) As String()
    Dim values(count - 1) As String
    If response IsNot Nothing Then
      Dim preferencesRet As QBFC13Lib.IPreferencesRet = TryCast(response.Detail, QBFC13Lib.IPreferencesRet)

      'Check if MultiCurrencyPreferences exist
      If preferencesRet.MultiCurrencyPreferences IsNot Nothing Then
        values(0) = Convert.ToString(preferencesRet.MultiCurrencyPreferences.IsMultiCurrencyOn.GetValue())
        values(1) = preferencesRet.MultiCurrencyPreferences.HomeCurrencyRef.FullName.GetValue()
      End If
    End If
    Return values
  End Function

  ''' <summary>
  ''' Sets only SEM_FAILCRITICALERRORS for the whole process, replacing any other mode bits, and
  ''' returns the mode read back afterwards.
  ''' </summary>
  Public Shared Function SetError() As ErrorModes
    SetErrorMode(ErrorModes.SEM_FAILCRITICALERRORS)
    Return GetErrorMode()
  End Function

End Class
