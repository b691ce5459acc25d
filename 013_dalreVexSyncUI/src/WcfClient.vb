' Keeps a duplex WCF connection from the UI to the sync service and reports its state through
' events. Connect starts a one-shot timer. Its elapsed handler calls ConnectToService until the
' channel is Opened or Opening, and the timer is restarted with a growing interval after each
' failure. Calls to the service run only while connected. The service's callbacks come back
' through the IWcfServiceCallback methods and are raised again as events. The two locks and the
' interval, pause and failure-count fields are Shared, so every instance created replaces the
' locks and resets the count for all instances.
Option Compare Text
Imports System.ServiceModel
Imports System.Timers
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus

''' <summary>
''' The instance itself is passed as the callback object to the DuplexChannelFactory, so the
''' service's callbacks land in the Implements methods below.
''' </summary>
Public NotInheritable Class WcfClient
    Implements IWcfServiceCallback

    Private wcfProxy As IWcfService
    Private wcfFactory As ChannelFactory(Of IWcfService)
    Private timer As Timers.Timer
    Private connected As Boolean
    Private connecting As Boolean
    Private endpointAddress As String
    Private Shared connectLock As Object
    Private Shared timerLock As Object
    ''' <summary>
    ''' True while the timer is running its initial wait, so the next tick only switches to the
    ''' retry interval and does not attempt a connection.
    ''' </summary>
    Private Shared timerPauseRun As Boolean
    Private Shared timerInterval As Integer
    Private Shared pauseInterval As Integer
    ''' <summary>
    ''' Consecutive EndpointNotFound failures, used to lengthen the retry delay; it is reset only by
    ''' a successful Register.
    ''' </summary>
    Private Shared failCount As Integer
    Private WithEvents MsgSender As cSender = Nothing
    Private Role As String = "WcfClient"

    ''' <summary>
    ''' Each new instance replaces the Shared lock objects and zeroes the Shared failure count.
    ''' </summary>
    Public Sub New()
        MsgSender = New cSender(Role)
        connectLock = New Object
        timerLock = New Object
        connected = False
        connecting = False
        failCount = 0
    End Sub

    ''' <summary>
    ''' Both intervals are in milliseconds, as Timers.Timer uses them. A RetryInterval of zero or
    ''' less starts no timer, so no connection is ever attempted.
    ''' </summary>
    Public Sub Connect(ByVal RetryInterval As Integer, ByVal WaitInterval As Integer)
        LogHelper.Log("Connect", "WcfClient")
        timerInterval = RetryInterval
        pauseInterval = WaitInterval
        StartTimer()
    End Sub

    Private Sub StartTimer()
        If timerInterval > 0 Then
            If pauseInterval > 0 Then
                timerPauseRun = True
                timer = New Timers.Timer(pauseInterval)
            Else
                timerPauseRun = False
                timer = New Timers.Timer(timerInterval)
            End If
            ' The timer fires once per Start. Every path that needs another attempt calls Start
            ' again explicitly.
            timer.AutoReset = False
            AddHandler timer.Elapsed, AddressOf OnTimerElapsedEvent
            timer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread when the timer elapses. timerLock keeps ticks from overlapping
    ''' with one another.
    ''' </summary>
    Private Sub OnTimerElapsedEvent()
        SyncLock timerLock
            ' Example: Connect(5000, 30000) gives a first tick after 30 s that only resets the
            ' interval to 5000. The first connection attempt happens 5 s later.
            If timerPauseRun = True Then
                'set the theInterval back to the original value and keep 
                'running
                timerPauseRun = False
                timer.Interval = timerInterval
                timer.Start()
                Return
            End If
            If wcfProxy Is Nothing Then
                ConnectToService()
            Else
                Try
                    ' An Opened or Opening channel counts as live, so the timer is stopped. Any
                    ' other state, such as Closed or Faulted, triggers a fresh connection attempt.
                    If CType(wcfProxy, IClientChannel).State = ServiceModel.CommunicationState.Opened Or CType(wcfProxy, IClientChannel).State = ServiceModel.CommunicationState.Opening Then
                        timer.Stop()
                    Else
                        ConnectToService()
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "WcfClientTimer")
                    timer.Start()
                End Try

            End If
        End SyncLock

    End Sub

    Private Sub ConnectToService()
        ' connecting is read outside connectLock, so a call that arrives during an attempt returns
        ' at once instead of queueing behind it.
        If Not connecting Then
            SyncLock connectLock
                connecting = True
                Try
                    RaiseEvent OnConnecting(Me, New EventArgs(Of Date)(Date.UtcNow))
                    ' Binding and address come from the "WcfEndpoint" client endpoint in the
                    ' configuration. Passing Me makes this instance receive the duplex callbacks.
                    wcfFactory = New DuplexChannelFactory(Of IWcfService)(Me, "WcfEndpoint")
                    'note that the endPointAddress set in the config may not be correct for the on-premises clients, but will be overridden
                    'below. This is intentional.
                    Dim endpoint As String = wcfFactory.Endpoint.Address.Uri.ToString
                    Dim slashPos As Integer = endpoint.LastIndexOf("/")
                    endpoint = endpoint.Substring(0, slashPos + 1) & Replace(Vars.Inst.ServiceName, " ", "_")

                    wcfFactory.Endpoint.Address = New EndpointAddress(endpoint)
                    endpointAddress = wcfFactory.Endpoint.Address.Uri.ToString
                    wcfProxy = wcfFactory.CreateChannel
                    ' Open is what throws EndpointNotFoundException when nothing listens at the
                    ' rewritten address. endpointAddress is already set at that point, so the log
                    ' message below shows it.
                    CType(wcfProxy, IClientChannel).Open()
                    ' The Faulted handler is attached only after Open succeeds, so a failed
                    ' attempt leaves no handler on a dead channel.
                    AddHandler CType(wcfProxy, IClientChannel).Faulted, AddressOf OnWcfProxyFaulted
                    If Not timer Is Nothing Then timer.Stop()
                    ' connected and failCount change only after Register returns. If Register
                    ' throws, the general Catch restarts the timer and IsConnected stays False.
                    wcfProxy.Register(Log.GetInstanceName("UI"))
                    connected = True
                    failCount = 0
                    RaiseEvent OnConnected(Me, New EventArgs(Of Date, String)(Date.UtcNow, endpointAddress))
                Catch ex As ServiceModel.EndpointNotFoundException
                    RaiseEvent OnConnectionFailed(Me, New EventArgs(Of Date)(Date.UtcNow))
                    LogHelper.Log("No service endpoint found at " & endpointAddress, "WcfClientConnect")
                    failCount += 1
                    'Let the retry interval be extended up to 5 minutes
                    If timer.Interval < 1000 * 60 * 5 Then
                        timer.Interval += failCount * 1000
                    End If
                    timer.Start()
                Catch ex As ObjectDisposedException
                    RaiseEvent OnConnectionFailed(Me, New EventArgs(Of Date)(Date.UtcNow))
                    LogHelper.Log(ex.Message, "WcfClientConnect", , TraceEventType.Error)
                    timer.Start()
                Catch ex As Exception
                    RaiseEvent OnConnectionFailed(Me, New EventArgs(Of Date)(Date.UtcNow))
                    LogHelper.Log(ex, "WcfClientConnect")
                    timer.Start()
                End Try
                ' Every Catch above handles its exception, so this line always runs and later
                ' attempts are never blocked.
                connecting = False
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' The timer is left untouched here, so a retry that is already pending still fires and
    ''' reconnects. Any exception is logged and not rethrown.
    ''' </summary>
    Public Sub Disconnect()
        Try
            LogHelper.Log("Disconnecting...", "WcfClientDisconnect")
            If Not wcfProxy Is Nothing Then
                LogHelper.Log("Checking state", "WcfClientDisconnect")
                ' DeRegister and Abort run only on an Opened channel. In any other state the
                ' references are just dropped. OnDisconnected is raised even when there was no
                ' proxy.
                If CType(wcfProxy, IClientChannel).State = CommunicationState.Opened Then
                    LogHelper.Log("Deregister", "WcfClientDisconnect")
                    wcfProxy.DeRegister(Log.GetInstanceName("UI"))
                    LogHelper.Log("Abort", "WcfClientDisconnect")
                    CType(wcfProxy, IClientChannel).Abort() ' Close hangs on net.tcp under Mono.
                End If
            End If
            wcfProxy = Nothing
            wcfFactory = Nothing
            connected = False
            RaiseEvent OnDisconnected(Me, New EventArgs(Of Date)(Date.UtcNow))
        Catch ex As Exception
            LogHelper.Log(ex, "WcfClientDisconnect")
        End Try
    End Sub

    ''' <summary>
    ''' Attached to the channel's Faulted event through relaxed delegate conversion. The return
    ''' value is ignored.
    ''' </summary>
    Private Function OnWcfProxyFaulted(ByVal sender As Object, ByVal e As EventArgs) As Object
        Try
            connected = False
            If Not wcfProxy Is Nothing Then DirectCast(wcfProxy, ServiceModel.IClientChannel).Abort()
            wcfProxy = Nothing
            wcfFactory = Nothing
            RaiseEvent OnDisconnected(Me, New EventArgs(Of Date)(Date.UtcNow))
            LogHelper.Log("WCF proxy faulted. Reconnecting...", "OnProxyFaulted")
            ' Calls Connect with the stored intervals, which creates a new timer. This means the
            ' initial pause applies again before the first reconnect attempt.
            Connect(timerInterval, pauseInterval)
        Catch ex As Exception
            LogHelper.Log(ex, "WcfProxyFaulted")
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Reflects the flag set after a successful Register and cleared by Disconnect or a fault. It
    ''' does not query the channel's current state.
    ''' </summary>
    Public ReadOnly Property IsConnected As Boolean
        Get
            Return connected
        End Get
    End Property

    ''' <summary>
    ''' Throws when not connected. A failure from the service call is instead sent on the message
    ''' bus as an ErrorMessage tagged with the job id, and is not rethrown.
    ''' </summary>
    Public Sub StartJobID(ByVal JobID As Guid)
        If connected Then
            Try
                wcfProxy.StartJobID(JobID)
            Catch ex As Exception
                MsgSender.SendMessage(New ErrorMessage(ex, "Start Job", JobID))
            End Try
        Else
            Throw New Exception("Could not start job " & JobID.ToString & ". Not connected.")
        End If
    End Sub

    ''' <summary>
    ''' Job.Job is read to build both the error message and the not-connected message, so it must
    ''' not be Nothing.
    ''' </summary>
    Public Sub StartJobContract(ByVal Job As Model.JobContract)
        If connected Then
            Try
                wcfProxy.StartJobContract(Job)
            Catch ex As Exception
                MsgSender.SendMessage(New ErrorMessage(ex, "Start Job Contract", Job.Job.JobID))
            End Try
        Else
            Throw New Exception("Could not start job " & Job.Job.JobName & ". Not connected.")
        End If
    End Sub

    Public Sub CancelJobID(ByVal JobID As Guid)
        If connected Then
            Try
                wcfProxy.CancelJobID(JobID)
            Catch ex As Exception
                MsgSender.SendMessage(New ErrorMessage(ex, "Cancel Job", JobID))
            End Try
        Else
            Throw New Exception("Could not cancel job " & JobID.ToString & ". Not connected.")
        End If
    End Sub

    ''' <summary>
    ''' Unlike the job start and cancel calls, this and the calls below do nothing at all when not
    ''' connected.
    ''' </summary>
    Public Sub SettingsChangedInClient(ByVal Settings As Model.SettingsDataSet)
        If connected Then
            Try
                wcfProxy.SettingsChangedInClient(Settings)
            Catch ex As Exception
                MsgSender.SendMessage(New ErrorMessage(ex, "Update Settings"))
            End Try
        End If
    End Sub

    Public Sub LicenseChangedInClient()
        If connected Then
            Try
                wcfProxy.LicenseChangedInClient()
            Catch ex As Exception
                MsgSender.SendMessage(New ErrorMessage(ex, "License Changed"))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Forwarded to the service's SaveJobContract. Service errors go to the message bus in the same
    ''' way as the other calls.
    ''' </summary>
    Public Sub SaveJob(ByVal JobID As Guid, ByVal Message As Model.JobContract)
        If connected Then
            Try
                wcfProxy.SaveJobContract(JobID, Message)
            Catch ex As Exception
                MsgSender.SendMessage(New ErrorMessage(ex, "Save Job", JobID))
            End Try
        End If
    End Sub

    Public Sub DeleteJob(ByVal JobID As Guid)
        If connected Then
            Try
                wcfProxy.DeleteJob(JobID)
            Catch ex As Exception
                MsgSender.SendMessage(New ErrorMessage(ex, "Delete Job", JobID))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The callback methods only raise the matching event with the same arguments. They run on
    ''' whatever thread WCF delivers the callback on, and this class does no marshalling to the UI
    ''' thread.
    ''' </summary>
    Public Shadows Sub ServiceStarting(Time As Date) Implements IWcfServiceCallback.ServiceStarting
        RaiseEvent OnServiceStarting(Me, New EventArgs(Of Date)(Time))
    End Sub

    Public Shadows Sub ServiceStarted(Time As Date) Implements IWcfServiceCallback.ServiceStarted
        RaiseEvent OnServiceStarted(Me, New EventArgs(Of Date)(Time))
    End Sub

    Public Shadows Sub ServiceStopping(Time As Date) Implements IWcfServiceCallback.ServiceStopping
        RaiseEvent OnServiceStopping(Me, New EventArgs(Of Date)(Time))
    End Sub

    Public Shadows Sub ServiceStopped(Time As Date) Implements IWcfServiceCallback.ServiceStopped
        RaiseEvent OnServiceStopped(Me, New EventArgs(Of Date)(Time))
    End Sub

    Public Shadows Sub StatusReported(Time As Date, JobID As Guid, Status As String) Implements IWcfServiceCallback.StatusReported
        RaiseEvent OnStatusReported(Me, New EventArgs(Of Date, Guid, String)(Time, JobID, Status))
    End Sub

    Public Shadows Sub ResultReported(Time As Date, JobID As Guid, Result As String) Implements IWcfServiceCallback.ResultReported
        RaiseEvent OnResultReported(Me, New EventArgs(Of Date, Guid, String)(Time, JobID, Result))
    End Sub

    Public Shadows Sub ExceptionReported(Time As Date, JobID As Guid, Message As String) Implements IWcfServiceCallback.ExceptionReported
        RaiseEvent OnExceptionReported(Me, New EventArgs(Of Date, Guid, String)(Time, JobID, Message))
    End Sub

    Public Shadows Sub JobStarted(Time As Date, JobID As Guid) Implements IWcfServiceCallback.JobStarted
        RaiseEvent OnJobStarted(Me, New EventArgs(Of Date, Guid)(Time, JobID))
    End Sub

    Public Shadows Sub JobStopped(Time As Date, JobID As Guid) Implements IWcfServiceCallback.JobStopped
        RaiseEvent OnJobStopped(Me, New EventArgs(Of Date, Guid)(Time, JobID))
    End Sub

    ''' <summary>
    ''' The JobContract received from the service is passed to subscribers exactly as received.
    ''' </summary>
    Public Shadows Sub JobUpdated(Time As Date, Job As Model.JobContract) Implements IWcfServiceCallback.JobUpdated
        RaiseEvent OnJobUpdated(Me, New EventArgs(Of Date, Model.JobContract)(Time, Job))
    End Sub

    Public Shadows Sub JobListUpdated(Time As Date, JobList As Model.JobListDataSet) Implements IWcfServiceCallback.JobListUpdated
        RaiseEvent OnJobListUpdated(Me, New EventArgs(Of Date, Model.JobListDataSet)(Time, JobList))
    End Sub

    Public Shadows Sub LogListUpdated(Time As Date, LogList As Model.LogDataSet) Implements IWcfServiceCallback.LogListUpdated
        RaiseEvent OnLogListUpdated(Me, New EventArgs(Of Date, Model.LogDataSet)(Time, LogList))
    End Sub

    Public Shadows Sub SettingsChangedInService(Time As Date, Settings As Model.SettingsDataSet) Implements IWcfServiceCallback.SettingsChangedInService
        RaiseEvent OnSettingsChangedInService(Me, New EventArgs(Of Date, Model.SettingsDataSet)(Time, Settings))
    End Sub

    Public Shadows Sub LicenseChangedInService(Time As Date) Implements IWcfServiceCallback.LicenseChangedInService
        RaiseEvent OnLicenseChangedInService(Me, New EventArgs(Of Date)(Time))
    End Sub

    ''' <summary>
    ''' Message and Link are forwarded unchanged, and their content is not checked here.
    ''' </summary>
    Public Shadows Sub AvailableVersionChanged(Time As Date, Message As String, Link As String) Implements IWcfServiceCallback.AvailableVersionChanged
        RaiseEvent OnAvailableVersionChanged(Me, New EventArgs(Of Date, String, String)(Time, Message, Link))
    End Sub

    ''' <summary>
    ''' These events mirror the service callbacks one for one, and each carries the service's
    ''' timestamp first.
    ''' </summary>
    Public Event OnServiceStarting(sender As Object, e As EventArgs(Of Date))
    Public Event OnServiceStarted(sender As Object, e As EventArgs(Of Date))
    Public Event OnServiceStopping(sender As Object, e As EventArgs(Of Date))
    Public Event OnServiceStopped(sender As Object, e As EventArgs(Of Date))
    Public Event OnJobStarted(ByVal sender As Object, ByVal e As EventArgs(Of Date, Guid))
    Public Event OnJobStopped(ByVal sender As Object, ByVal e As EventArgs(Of Date, Guid))
    Public Event OnJobUpdated(ByVal sender As Object, ByVal e As EventArgs(Of Date, Model.JobContract))
    Public Event OnJobListUpdated(ByVal sender As Object, ByVal e As EventArgs(Of Date, Model.JobListDataSet))
    Public Event OnLogListUpdated(ByVal sender As Object, ByVal e As EventArgs(Of Date, Model.LogDataSet))
    Public Event OnStatusReported(ByVal sender As Object, ByVal e As EventArgs(Of Date, Guid, String))
    Public Event OnResultReported(ByVal sender As Object, ByVal e As EventArgs(Of Date, Guid, String))
    Public Event OnExceptionReported(ByVal sender As Object, ByVal e As EventArgs(Of Date, Guid, String))
    Public Event OnSettingsChangedInService(ByVal sender As Object, ByVal e As EventArgs(Of Date, Model.SettingsDataSet))
    Public Event OnLicenseChangedInService(ByVal sender As Object, ByVal e As EventArgs(Of Date))
    Public Event OnAvailableVersionChanged(ByVal sender As Object, ByVal e As EventArgs(Of Date, String, String))

    ''' <summary>
    ''' Events raised by this client itself, stamped with UTC time. Each attempt raises OnConnecting
    ''' and then either OnConnected, which carries the address used, or OnConnectionFailed.
    ''' OnDisconnected comes from Disconnect or from a channel fault.
    ''' </summary>
    Public Event OnConnecting(ByVal sender As Object, ByVal e As EventArgs(Of Date))
    Public Event OnConnected(ByVal sender As Object, ByVal e As EventArgs(Of Date, String))
    Public Event OnConnectionFailed(ByVal sender As Object, ByVal e As EventArgs(Of Date))
    Public Event OnDisconnected(ByVal sender As Object, ByVal e As EventArgs(Of Date))

End Class
