Imports dalreVex.Sync.Couchbase
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Model
Imports System.Diagnostics.Eventing
Imports System.ServiceModel

#Region "WCF Service"

''' <summary>
''' One instance serves every session, and WCF dispatches incoming calls to it one at a time.
''' The registries have no locking of their own.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single)>
Public Class WcfService
    Implements IWcfService

#Region "Registry"

    ''' <summary>
    ''' Keyed by WCF session id. Entries are added and removed together with clientGuidRegistry,
    ''' so both always hold the same keys.
    ''' </summary>
    Private clientRegistry As Dictionary(Of String, IWcfServiceCallback) = New Dictionary(Of String, IWcfServiceCallback)
    Private clientGuidRegistry As Dictionary(Of String, Guid) = New Dictionary(Of String, Guid)
    ''' <summary>
    ''' Failed sessions are collected here during a broadcast because removing entries from
    ''' clientRegistry inside its own For Each would throw InvalidOperationException;
    ''' CleanUpFaultedClients removes them after the loop.
    ''' </summary>
    Private clientRegistryToRemove As List(Of String) = New List(Of String)
    Private title As String = "Client"
    ''' <summary>
    ''' Date.MinValue guarantees that the first JobListUpdated call is not throttled.
    ''' </summary>
    Private JobListSent As Date = Date.MinValue
    ''' <summary>
    ''' Date.MinValue guarantees that the first LogListUpdated call is not throttled.
    ''' </summary>
    Private LogListSent As Date = Date.MinValue

#End Region

#Region "Methods"

    Public ReadOnly Property ClientCount As Integer
        Get
            Return clientRegistry.Count
        End Get
    End Property

    'This method will be called when the client calls RegisterClient() method in their proxy class in running under client context. 
    Public Function Register(Name As String) As String Implements IWcfService.Register
        Try
            'To know which client calls, we add this client to a registered client base (i.e clientRegistry) in the service end.
            Dim myCallback As IWcfServiceCallback = OperationContext.Current.GetCallbackChannel(Of IWcfServiceCallback)()
            Dim SessionId As String = OperationContext.Current.SessionId
            Dim myGuid As Guid = Guid.NewGuid
            ' When the session id or the callback channel is missing, the client is not
            ' registered.
            If SessionId IsNot Nothing And myCallback IsNot Nothing Then
                ' Logged before the Add calls. A session that registers twice makes Add throw
                ' ArgumentException, so the method logs "connected" and still returns an empty
                ' string.
                LogHelper.Log(Name & " connected", title, myGuid)
                clientRegistry.Add(SessionId, myCallback)
                clientGuidRegistry.Add(SessionId, myGuid)
                Return Vars.Inst.ServiceName
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "WcfRegister")
        End Try
        ' An empty string tells the client that registration did not happen.
        Return ""
    End Function

    'This method will be called when the client calls DeRegisterClient() method in their proxy class in running under client context. 
    Public Sub DeRegister(Name As String) Implements IWcfService.DeRegister
        Try
            'To know which client calls, we find this kind of client from the registered client base (i.e clientRegistry) in the service end.
            Dim SessionId As String = OperationContext.Current.SessionId
            If SessionId IsNot Nothing Then
                ' SessionGuid is read before the Remove calls below, because afterwards the
                ' lookup would return Guid.Empty.
                LogHelper.Log(Name & " disconnected", title, SessionGuid)
                'Here remove the client object from clientRegistry collection if found
                clientRegistry.Remove(SessionId)
                clientGuidRegistry.Remove(SessionId)
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "WcfDeRegister")
        End Try
    End Sub

    'Get the GUID for the session ID
    Private Function SessionGuid(Optional SessionId As String = "") As Guid
        Try
            Dim myGuid As Guid
            ' An empty argument means the current call's session. Outside a WCF call
            ' OperationContext.Current is Nothing, and the exception path returns Guid.Empty.
            If SessionId = "" Then
                clientGuidRegistry.TryGetValue(OperationContext.Current.SessionId, myGuid)
                ' TryGetValue leaves myGuid as Guid.Empty for an unknown session.
                Return myGuid
            Else
                clientGuidRegistry.TryGetValue(SessionId, myGuid)
                Return myGuid
            End If
        Catch ex As Exception
            LogHelper.Log(ex, title)
            ' Nothing converts to Guid.Empty for a Guid return value.
            Return Nothing
        End Try
    End Function

    'If something goes wrong with the wcf communication we assume that the client has crashed.
    'In any case we raise an eventlog message and remove the client from the list.
    Private Sub HandleWcfError(ByVal ex As Exception, ByVal SessionId As String)

        ' Only an aborted channel marks the client for removal. Any other callback failure is
        ' logged and the client stays registered.
        If TypeOf ex Is CommunicationObjectAbortedException Then clientRegistryToRemove.Add(SessionId)

        ' Guid.Empty is logged when the session is not, or no longer, in clientGuidRegistry.
        LogHelper.Log(ex.Message, title, SessionGuid(SessionId))

    End Sub

    Private Sub CleanUpFaultedClients()
        'Remove clients that probably crashed.
        For n = clientRegistryToRemove.Count - 1 To 0 Step -1
            Try
                'Here remove the client object from clientRegistry collection if found
                LogHelper.Log("Removing faulted client", title, clientGuidRegistry(clientRegistryToRemove.Item(n)))
                clientRegistry.Remove(clientRegistryToRemove.Item(n))
                clientGuidRegistry.Remove(clientRegistryToRemove.Item(n))
                clientRegistryToRemove.RemoveAt(n)
            Catch ex As Exception
                LogHelper.Log(ex, "WcfRemoveClient")
            End Try
        Next
    End Sub

    'The service is starting
    Public Sub ServiceStarting()
        'In order to push any message to a client, we use clientRegistry collection and call the method of every client one by one similar to a enumerator.
        'We can also distinguish a kind of client and can push to particular type of client by searching the clientRegistry penetrating the key-pair values or through Linq.
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                kvp.Value.ServiceStarting(DateTime.UtcNow)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        ' Clients whose channel aborted during this broadcast are dropped here, so the next
        ' broadcast does not call them again.
        CleanUpFaultedClients()
    End Sub

    'The service has started
    Public Sub ServiceStarted()
        'In order to push any message to a client, we use clientRegistry collection and call the method of every client one by one similar to a enumerator.
        'We can also distinguish a kind of client and can push to particular type of client by searching the clientRegistry penetrating the key-pair values or through Linq.
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                kvp.Value.ServiceStarted(DateTime.UtcNow)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        CleanUpFaultedClients()
    End Sub

    'The service is stopping
    Public Sub ServiceStopping()
        'In order to push any message to a client, we use clientRegistry collection and call the method of every client one by one similar to a enumerator.
        'We can also distinguish a kind of client and can push to particular type of client by searching the clientRegistry penetrating the key-pair values or through Linq.
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                kvp.Value.ServiceStopping(DateTime.UtcNow)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        CleanUpFaultedClients()
    End Sub

    'The service has stopped
    Public Sub ServiceStopped()
        'In order to push any message to a client, we use clientRegistry collection and call the method of every client one by one similar to a enumerator.
        'We can also distinguish a kind of client and can push to particular type of client by searching the clientRegistry penetrating the key-pair values or through Linq.
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                kvp.Value.ServiceStopped(DateTime.UtcNow)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        CleanUpFaultedClients()
    End Sub

    'A status is sent from a job
    Public Sub StatusReported(JobID As Guid, SessionId As String, Status As String)
        ' An empty session id broadcasts to every client. Otherwise only that session is
        ' called, and nothing happens if it is no longer registered.
        If SessionId = "" Then
            For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
                Try
                    kvp.Value.StatusReported(DateTime.UtcNow, JobID, Status)
                Catch ex As Exception
                    HandleWcfError(ex, kvp.Key)
                End Try
            Next
        Else
            If clientRegistry.ContainsKey(SessionId) Then
                Try
                    clientRegistry(SessionId).StatusReported(DateTime.UtcNow, JobID, Status)
                Catch ex As Exception
                    HandleWcfError(ex, SessionId)
                End Try
            End If
        End If
        CleanUpFaultedClients()
    End Sub

    'Result has been reported 
    Public Sub ResultReported(JobID As Guid, SessionId As String, Result As String)
        If SessionId = "" Then
            For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
                Try
                    kvp.Value.StatusReported(DateTime.UtcNow, JobID, Result)
                Catch ex As Exception
                    HandleWcfError(ex, kvp.Key)
                End Try
            Next
        Else
            If clientRegistry.ContainsKey(SessionId) Then
                Try
                    clientRegistry(SessionId).ResultReported(DateTime.UtcNow, JobID, Result)
                Catch ex As Exception
                    HandleWcfError(ex, SessionId)
                End Try
            End If
        End If
        CleanUpFaultedClients()
    End Sub

    'Exception has been reported
    Public Sub ExceptionReported(JobID As Guid, SessionId As String, Exception As Exception)
        If SessionId = "" Then
            For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
                Try
                    kvp.Value.StatusReported(DateTime.UtcNow, JobID, Exception.Message)
                Catch ex As Exception
                    HandleWcfError(ex, kvp.Key)
                End Try
            Next
        Else
            If clientRegistry.ContainsKey(SessionId) Then
                Try
                    clientRegistry(SessionId).ExceptionReported(DateTime.UtcNow, JobID, Exception.Message)
                Catch ex As Exception
                    HandleWcfError(ex, SessionId)
                End Try
            End If
        End If
        CleanUpFaultedClients()
    End Sub

    'A job has started
    Public Sub JobStarted(JobID As Guid)
        'In order to push any message to a client, we use clientRegistry collection and call the method of every client one by one similar to a enumerator.
        'We can also distinguish a kind of client and can push to particular type of client by searching the clientRegistry penetrating the key-pair values or through Linq.
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                kvp.Value.JobStarted(DateTime.UtcNow, JobID)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        CleanUpFaultedClients()
    End Sub

    'A job has completed
    Public Sub JobCompleted(JobID As Guid)
        'In order to push any message to a client, we use clientRegistry collection and call the method of every client one by one similar to a enumerator.
        'We can also distinguish a kind of client and can push to particular type of client by searching the clientRegistry penetrating the key-pair values or through Linq.
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                ' Clients receive a completed job through their JobStopped callback.
                kvp.Value.JobStopped(DateTime.UtcNow, JobID)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        CleanUpFaultedClients()
    End Sub

    'A job has been updated
    Public Sub JobUpdated(JobID As Guid, SessionId As String, Message As JobContract)
        ' Same routing as StatusReported: an empty session id broadcasts, otherwise only that
        ' session receives the update.
        If SessionId = "" Then
            For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
                Try
                    kvp.Value.JobUpdated(DateTime.UtcNow, Message)
                Catch ex As Exception
                    HandleWcfError(ex, kvp.Key)
                End Try
            Next
        Else
            If clientRegistry.ContainsKey(SessionId) Then
                Try
                    clientRegistry(SessionId).JobUpdated(DateTime.UtcNow, Message)
                Catch ex As Exception
                    HandleWcfError(ex, SessionId)
                End Try
            End If
        End If
        CleanUpFaultedClients()
    End Sub

    'A setting was changed by the service.
    Public Sub SettingsChangedInService(Settings As SettingsDataSet)
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                kvp.Value.SettingsChangedInService(DateTime.UtcNow, Settings)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        CleanUpFaultedClients()
    End Sub

    'The license changed in the service
    Public Sub LicenseChangedInService()
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                kvp.Value.LicenseChangedInService(DateTime.UtcNow)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        CleanUpFaultedClients()
    End Sub

    'A new version of the product is available
    Public Sub AvailableVersionChanged(Message As String, Link As String)
        For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
            Try
                kvp.Value.AvailableVersionChanged(DateTime.UtcNow, Message, Link)
            Catch ex As Exception
                HandleWcfError(ex, kvp.Key)
            End Try
        Next
        CleanUpFaultedClients()
    End Sub

    'A job list has been updated
    Public Sub JobListUpdated(Optional JobList As JobListDataSet = Nothing)
        ' With no clients the job list is not built at all.
        If clientRegistry.Count > 0 Then
            ' Sends at most once per second, and a call inside that window is dropped, not
            ' queued. For example, with a send at 10:00:00.5, a call at 10:00:01.2 (0.7 s) is
            ' skipped and one at 10:00:01.6 (1.1 s) is sent. The first call always passes
            ' because JobListSent starts at Date.MinValue.
            If DateTime.Now.Subtract(JobListSent).TotalSeconds > 1 Then
                If JobList Is Nothing Then
                    JobList = JobHelper.GetJobList(JobRepository.Instance.Jobs)
                End If
                For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
                    Try
                        kvp.Value.JobListUpdated(DateTime.UtcNow, JobList)
                    Catch ex As Exception
                        HandleWcfError(ex, kvp.Key)
                    End Try
                Next
                ' The timestamp is taken after every client has been called, so the one-second
                ' window starts when the broadcast ends. Now is compared with Now, so local
                ' time is used consistently here.
                JobListSent = Now
                CleanUpFaultedClients()
            End If
        End If
    End Sub

    'A log has been updated
    Public Sub LogListUpdated(Optional LogList As LogDataSet = Nothing)
        ' Unlike JobListUpdated, a failure while reading the log is only logged and never
        ' reaches the caller.
        Try
            If clientRegistry.Count > 0 Then
                ' Same one-second throttle as JobListUpdated, measured against LogListSent.
                If DateTime.Now.Subtract(LogListSent).TotalSeconds > 1 Then
                    If LogList Is Nothing Then
                        LogList = [Shared].LogHelper.GetLog
                    End If
                    For Each kvp As KeyValuePair(Of String, IWcfServiceCallback) In clientRegistry
                        Try
                            kvp.Value.LogListUpdated(DateTime.UtcNow, LogList)
                        Catch ex As Exception
                            HandleWcfError(ex, kvp.Key)
                        End Try
                    Next
                    ' Set after the loop, so the window starts when the last client has been
                    ' called.
                    LogListSent = Now
                    CleanUpFaultedClients()
                End If
            End If
        Catch ex As Exception
            LogHelper.Log(ex, title)
        End Try
    End Sub

    'This method will be called when a client calls a service method to start a job.
    Public Sub StartJobID(JobID As Guid) Implements IWcfService.StartJobID
        Try
            ' The caller's session id travels with the job. That id is the key that the
            ' SessionId parameters of the report methods look up in clientRegistry.
            Dim Message As JobQueueMessage = New JobQueueMessage(JobID, SharedConstants.JobSourceType.SourceClient, SharedConstants.JobCommandType.Load, OperationContext.Current.SessionId)
            JobRepository.Instance.AddJobToRunQueue(Message)
        Catch ex As Exception
            ' FaultException is returned to the client as a SOAP fault, which leaves the
            ' session channel usable. Any other unhandled exception would fault the channel.
            LogHelper.Log(ex, title, JobID)
            'This will send a soap message to the client to tell that something went wrong.
            Throw New FaultException(ex.Message)
        End Try
    End Sub

    'This method will be called when a client calls a service method to stop a job.
    Public Sub CancelJobID(JobID As Guid) Implements IWcfService.CancelJobID
        Try
            JobRepository.Instance.CancelJob(JobID)
        Catch ex As Exception
            LogHelper.Log(ex, title, JobID)
            'This will send a soap message to the client to tell that something went wrong.
            Throw New FaultException(ex.Message)
        End Try
    End Sub

    'This method will be called when a client calls a service method to start a job.
    Public Sub StartJobContract(Job As JobContract) Implements IWcfService.StartJobContract
        Try
            ' Source and command come from the client's contract, unlike StartJobID, which
            ' always uses SourceClient and Load.
            Dim Message As JobQueueMessage = New JobQueueMessage(Job.Job.JobID, Job.Source, Job.Command, OperationContext.Current.SessionId)
            Message.JobContract = Job
            JobRepository.Instance.AddJobToRunQueue(Message)
        Catch ex As Exception
            LogHelper.Log(ex, title, Job.Job.JobID)
            'This will send a soap message to the client to tell that something went wrong.
            Throw New FaultException(ex.Message)
        End Try
    End Sub

    'This method will be called when a client calls a service method to save a job from the contract.
    Public Sub SaveJobContract(JobID As Guid, Message As JobContract) Implements IWcfService.SaveJobContract
        Try
            JobRepository.Instance.SaveJobContract(Message)
        Catch ex As Exception
            LogHelper.Log(ex, title, JobID)
            'This will send a soap message to the client to tell that something went wrong.
            Throw New FaultException(ex.Message)
        End Try
    End Sub

    'This method will be called when a client calls a service method to notify that settings are changed.
    Public Sub SettingsChangedInClient(Settings As SettingsDataSet) Implements IWcfService.SettingsChangedInClient
        Try
            ' A Nothing or empty settings set is ignored without a message to the client.
            If Settings IsNot Nothing AndAlso Settings.Settings.Rows.Count > 0 Then
                ' Without an argument, SessionGuid resolves the calling client's session.
                LogHelper.Log("Settings changed in UI", title, SessionGuid, TraceEventType.Information)
                ' The incoming value is compared with the current one before
                ' Vars.Inst.Settings is replaced below. Swapping the order would make the
                ' comparison always equal, and no schedule message would be sent.
                If Settings.Settings(0).RunTimer <> Vars.Inst.Vals.RunTimer Then
                    If Settings.Settings(0).RunTimer = True Then
                        ThreadCollections.AddScheduleMessage(ScheduleQueueMessage.Type.StartJobSchedule)
                    Else
                        ThreadCollections.AddScheduleMessage(ScheduleQueueMessage.Type.StopJobSchedule)
                    End If
                End If
                Vars.Inst.Settings = Settings
            End If
        Catch ex As Exception
            LogHelper.Log(ex, title, SessionGuid)
            'This will send a soap message to the client to tell that something went wrong.
            Throw New FaultException(ex.Message)
        End Try
    End Sub

    'This method will be called when a client calls a service method to notify that the license is changed.
    Public Sub LicenseChangedInClient() Implements IWcfService.LicenseChangedInClient
        Try
            LogHelper.Log("License changed in UI", title, SessionGuid, TraceEventType.Information)
            Vars.Inst.License = ApplicationHelper.Check(True)
        Catch ex As Exception
            LogHelper.Log(ex, title, SessionGuid)
            'This will send a soap message to the client to tell that something went wrong.
            Throw New FaultException(ex.Message)
        End Try
    End Sub

    'This method will be called when a client calls a service method to delete a job.
    Public Sub DeleteJob(JobID As Guid) Implements IWcfService.DeleteJob
        Try
            JobRepository.Instance.DeleteJob(JobID)
        Catch ex As Exception
            LogHelper.Log(ex, title, JobID)
            'This will send a soap message to the client to tell that something went wrong.
            Throw New FaultException(ex.Message)
        End Try
    End Sub

#End Region

End Class

#End Region
