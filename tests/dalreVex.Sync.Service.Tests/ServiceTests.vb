' Exercises the service in-process: JobRepository scheduling and run-queue de-duplication,
' JobRunThread reporting a finished job, and a duplex client reaching WcfThread over net.tcp. All
' tests share the singletons Vars.Inst, ThreadCollections.Instance and JobRepository.Instance, and
' the job file that Prepare writes once. Each test therefore cancels the jobs it queued or stops
' its threads, then replaces JobRunQueue or WcfQueue with an empty collection so leftovers cannot
' reach the next test.
Imports System.Collections.Concurrent
Imports System.ServiceModel
Imports System.Threading
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Service
Imports dalreVex.Sync.Shared
Imports Xunit

Public Class ServiceTests
    Private Shared ReadOnly DueJob As Guid = Guid.NewGuid
    Private Shared ReadOnly LaterJob As Guid = Guid.NewGuid
    Private Shared ReadOnly RunJob As Guid = Guid.NewGuid
    ''' <summary>
    ''' xUnit builds a new instance per test; Lazy runs Prepare only on the first Value read, which
    ''' every constructor forces.
    ''' </summary>
    Private Shared ReadOnly Ready As New Lazy(Of Boolean)(AddressOf Prepare)

    Public Sub New()
        Assert.True(Ready.Value)
    End Sub

    ' The job file is written before the repository first loads it: one job due, one not yet, one unscheduled.
    Private Shared Function Prepare() As Boolean
        ' ServiceName is the value that Register must return in the net.tcp test.
        Vars.Inst.ServiceName = "Sync And Save Service"
        Vars.Inst.InstanceType = InstanceType.Service
        Vars.Inst.Settings = FileHelper.GetSettingsDataSet()
        Vars.Inst.Vals.RunTimer = True
        Dim ds As New JobDataSet
        ' The jobs are due five minutes ago, due tomorrow, and unscheduled; only the first should
        ' be queued by the scheduler.
        For Each j In {New With {.ID = DueJob, .Sched = True, .NextRun = Now.AddMinutes(-5)},
                       New With {.ID = LaterJob, .Sched = True, .NextRun = Now.AddDays(1)},
                       New With {.ID = RunJob, .Sched = False, .NextRun = Now.AddDays(1)}}
            Dim r = ds.Job.NewJobRow
            r.JobID = j.ID : r.JobName = j.ID.ToString : r.UserName = "test" : r.Password = "" : r.JobType = JobType.Download : r.Schedule = j.Sched
            ' Every weekday is listed, with a window from midnight to 23:59 (1439 minutes),
            ' interval type 0 and interval 1.
            r.ScheduleDays = "0,1,2,3,4,5,6" : r.ScheduleStart = Today : r.ScheduleStop = Today.AddMinutes(1439)
            r.ScheduleIntervalType = 0 : r.ScheduleInterval = 1 : r.NextRunDate = j.NextRun
            ds.Job.AddJobRow(r)
        Next
        FileHelper.SaveJobDataSet(Nothing, ds)
        Return True
    End Function

    ''' <summary>
    ''' Background threads cannot keep the test process alive if a worker fails to stop.
    ''' </summary>
    Private Shared Function StartThread(start As ThreadStart) As Thread
        Dim t As New Thread(start) With {.IsBackground = True}
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Polls WcfQueue for up to 120 seconds in one-second takes, discarding each message that does
    ''' not match both type and job, and returns False on timeout.
    ''' </summary>
    Private Shared Function TakeWcf(type As WcfQueueMessage.MessageTypeID, id As Guid) As Boolean
        Dim msg As WcfQueueMessage = Nothing
        Dim until = Now.AddSeconds(120)
        While Now < until
            ' AndAlso keeps a failed take from reading msg, which is Nothing until the first
            ' success.
            If ThreadCollections.Instance.WcfQueue.TryTake(msg, 1000) AndAlso msg.MessageType = type AndAlso msg.JobID = id Then Return True
        End While
        Return False
    End Function

    ''' <summary>
    ''' The StopJobs message with a fresh ID follows the cancel and gives a thread waiting on the
    ''' run queue an item to take; the thread must end within 60 seconds, and the queue is then
    ''' replaced.
    ''' </summary>
    Private Shared Sub StopJobThread(cts As CancellationTokenSource, t As Thread)
        cts.Cancel()
        JobRepository.Instance.AddJobToRunQueue(New JobQueueMessage(Guid.NewGuid, JobSourceType.SystemOther, JobCommandType.StopJobs))
        Assert.True(t.Join(60000))
        ThreadCollections.Instance.JobRunQueue = New BlockingCollection(Of JobQueueMessage)
    End Sub

    <Fact>
    Public Sub RepositoryQueuesDueJobsAndSetsNextRun()
        ' The due job is queued with Scheduler as its source and gets a NextRunDate in the future;
        ' the job due tomorrow is not queued.
        JobRepository.Instance.RunAndScheduleJobs()
        Dim queued = ThreadCollections.Instance.JobRunQueue.ToList
        Assert.Contains(queued, Function(m) m.JobID = DueJob AndAlso m.Source = JobSourceType.Scheduler)
        Assert.DoesNotContain(queued, Function(m) m.JobID = LaterJob)
        Assert.True(JobRepository.Instance.Jobs.Job.FindByJobID(DueJob).NextRunDate > Now)
        Assert.True(JobRepository.Instance.Jobs.Job.FindByJobID(LaterJob).NextRunDate < Now.AddDays(1))
        ' Removes the queued due job so later tests start from an empty queue.
        JobRepository.Instance.CancelJob(DueJob)
        ThreadCollections.Instance.JobRunQueue = New BlockingCollection(Of JobQueueMessage)
    End Sub

    <Fact>
    Public Sub SecondRequestForQueuedJobIsDropped()
        ' The second request for the same job, with another source and command, is dropped while
        ' the first is still queued.
        JobRepository.Instance.AddJobToRunQueue(New JobQueueMessage(RunJob, JobSourceType.UI, JobCommandType.Run))
        JobRepository.Instance.AddJobToRunQueue(New JobQueueMessage(RunJob, JobSourceType.Scheduler, JobCommandType.None))
        Assert.Equal(1, ThreadCollections.Instance.JobRunQueue.Where(Function(m) m.JobID = RunJob).Count)
        JobRepository.Instance.CancelJob(RunJob)
        ThreadCollections.Instance.JobRunQueue = New BlockingCollection(Of JobQueueMessage)
    End Sub

    <Fact>
    Public Sub QueuedJobRunsToJobCompleted()
        ' A fresh queue keeps earlier JobCompleted messages from satisfying TakeWcf.
        ThreadCollections.Instance.WcfQueue = New BlockingCollection(Of WcfQueueMessage)
        Dim cts As New CancellationTokenSource
        Dim jobRun As New JobRunThread(cts.Token)
        Dim t = StartThread(AddressOf jobRun.Start)
        ' Only JobCompleted for RunJob is awaited, not whether the run succeeded.
        JobRepository.Instance.AddJobToRunQueue(New JobQueueMessage(RunJob, JobSourceType.Scheduler, JobCommandType.None))
        Assert.True(TakeWcf(WcfQueueMessage.MessageTypeID.JobCompleted, RunJob))
        StopJobThread(cts, t)
    End Sub

    <Fact>
    Public Sub ClientOverNetTcpStartsJobAndHearsJobStarted()
        ThreadCollections.Instance.WcfQueue = New BlockingCollection(Of WcfQueueMessage)
        Dim cts As New CancellationTokenSource
        Dim jobRun As New JobRunThread(cts.Token), wcf As New WcfThread(cts.Token)
        Dim jobThread = StartThread(AddressOf jobRun.Start)
        Dim wcfThread = StartThread(AddressOf wcf.Start)
        Dim callback As New Callback
        ' Uses no transport security, on a fixed loopback endpoint that WcfThread is expected to
        ' host.
        Dim factory As New DuplexChannelFactory(Of IWcfService)(New InstanceContext(callback), New NetTcpBinding(SecurityMode.None),
                                                               New EndpointAddress("net.tcp://127.0.0.1:8733/SyncAndSave/Sync_And_Save_Service"))
        Dim client As IWcfService = Nothing
        ' Retries every half second while WcfThread opens its host; the When filter lets the
        ' twentieth failure propagate and fail the test.
        For i = 1 To 20
            Try
                client = factory.CreateChannel()
                Assert.Equal("Sync And Save Service", client.Register("Test"))
                Exit For
            Catch ex As Exception When i < 20
                Thread.Sleep(500)
            End Try
        Next
        client.StartJobID(RunJob)
        Assert.True(callback.Started.Wait(60000))
        ' Abort tears the channel and factory down without a close handshake before the threads
        ' stop.
        CType(client, IClientChannel).Abort()
        factory.Abort()
        StopJobThread(cts, jobThread)
        ' Once the job thread has stopped, the test sends this status line and then expects
        ' WcfThread to end within 60 seconds.
        ThreadCollections.AddStatus("stop")
        Assert.True(wcfThread.Join(60000))
        ThreadCollections.Instance.WcfQueue = New BlockingCollection(Of WcfQueueMessage)
    End Sub

    ''' <summary>
    ''' Multiple concurrency and no synchronization context let callbacks arrive on service threads
    ''' while the test thread is blocked in Wait.
    ''' </summary>
    <CallbackBehavior(ConcurrencyMode:=ConcurrencyMode.Multiple, UseSynchronizationContext:=False)>
    Public Class Callback
        Implements IWcfServiceCallback
        ''' <summary>
        ''' A set ManualResetEventSlim stays set, so a JobStarted that arrives before Wait is not
        ''' lost.
        ''' </summary>
        Public ReadOnly Started As New ManualResetEventSlim
        Public Sub JobStarted(Time As Date, JobID As Guid) Implements IWcfServiceCallback.JobStarted
            If JobID = RunJob Then Started.Set()
        End Sub
        Public Sub ServiceStarting(Time As Date) Implements IWcfServiceCallback.ServiceStarting : End Sub
        Public Sub ServiceStarted(Time As Date) Implements IWcfServiceCallback.ServiceStarted : End Sub
        Public Sub ServiceStopping(Time As Date) Implements IWcfServiceCallback.ServiceStopping : End Sub
        Public Sub ServiceStopped(Time As Date) Implements IWcfServiceCallback.ServiceStopped : End Sub
        Public Sub JobStopped(Time As Date, JobID As Guid) Implements IWcfServiceCallback.JobStopped : End Sub
        Public Sub JobUpdated(Time As Date, Job As JobContract) Implements IWcfServiceCallback.JobUpdated : End Sub
        Public Sub JobListUpdated(Time As Date, JobList As JobListDataSet) Implements IWcfServiceCallback.JobListUpdated : End Sub
        Public Sub LogListUpdated(Time As Date, LogList As LogDataSet) Implements IWcfServiceCallback.LogListUpdated : End Sub
        Public Sub StatusReported(Time As Date, JobID As Guid, Status As String) Implements IWcfServiceCallback.StatusReported : End Sub
        Public Sub ResultReported(Time As Date, JobID As Guid, Result As String) Implements IWcfServiceCallback.ResultReported : End Sub
        Public Sub ExceptionReported(Time As Date, JobID As Guid, Message As String) Implements IWcfServiceCallback.ExceptionReported : End Sub
        Public Sub LicenseChangedInService(Time As Date) Implements IWcfServiceCallback.LicenseChangedInService : End Sub
        Public Sub SettingsChangedInService(Time As Date, Settings As SettingsDataSet) Implements IWcfServiceCallback.SettingsChangedInService : End Sub
        Public Sub AvailableVersionChanged(Time As Date, Message As String, Link As String) Implements IWcfServiceCallback.AvailableVersionChanged : End Sub
    End Class
End Class
