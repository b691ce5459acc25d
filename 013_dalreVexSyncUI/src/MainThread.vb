' Runs the application's background worker. A single consumer loop drains a blocking queue of bus
' messages and carries out job, job-ID, job-name and command requests one at a time, answering
' with status, error, job-list and log-list messages on the message bus. Messages reach the queue
' from the bus receiver, from the job and shutdown timers and from a folder watcher, so the real
' work happens serially on the thread that calls Start. Depending on the configured background
' process type, job commands are either forwarded to a WCF-hosted service or run in-process
' through JobRun, and a named system lock decides which UI instance acts as the scheduler. A
' Shutdown command saves the jobs and completes the queue, which ends Start's loop and asks the
' main form to exit.
Option Compare Text

Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Security.Principal
Imports System.ServiceModel
Imports System.Threading
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Shared.DFObjects
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus

''' <summary>
''' Owns the work queue and the state below; Start's consumer loop is the only reader of the queue,
''' while handlers on other threads only add to it. Option Compare Text makes every string =,
''' &lt;&gt; and Select Case in this class case-insensitive. That affects the "_RunTimer_" job name
''' check, the Ready status comparison, the empty JobMonitorFolder test and the matching of
''' UIScheduleAccount against the Windows user name.
''' </summary>
Public Class MainThread
    Dim wcf As WcfClient
    ''' <summary>
    ''' Single work queue fed by the bus receiver, the job and shutdown timers, the folder watcher
    ''' and JobTimer_RunJobs; calling CompleteAdding on it is the only way Start's loop ends.
    ''' </summary>
    Dim InternalMessages As BlockingCollection(Of cMessage)
    Dim NextChainGroup As Integer
    Dim JobTimer As System.Timers.Timer
    Dim UpdatesTimer As System.Timers.Timer
    Dim ShutdownTimer As System.Timers.Timer
    Dim Log As LogDataSet
    Dim TimerFirstRun As Boolean
    ''' <summary>
    ''' Set by the first Shutdown command, so a second Shutdown already waiting in the queue does
    ''' not disconnect, save and complete the queue again.
    ''' </summary>
    Dim ShuttingDown As Boolean = False
    ''' <summary>
    ''' Role name for both bus endpoints; the receiver filter compares against it to drop most
    ''' messages this instance sent itself.
    ''' </summary>
    Dim Role As String = "MainThread"
    ''' <summary>
    ''' Held while this UI instance is the scheduler (MasterService); disposing it releases the
    ''' named master lock for another instance. Only RefreshInstanceType sets or clears it, and
    ''' Start disposes it after the loop ends.
    ''' </summary>
    Dim MasterLock As SystemLock
    Dim ConfigurationSent As Boolean = False

    Private WithEvents MsgSnd As cSender
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on ReceiveMessage subscribes to MessageReceived as
    ''' soon as the field is assigned.
    ''' </summary>
    Private WithEvents MsgReceiver As cReceiver
    ''' <summary>
    ''' Typed wrapper around MsgSnd used for every outgoing message; it is also passed to JobRun and
    ''' to the JobHelper, DFImport, DFExport and LogHelper calls.
    ''' </summary>
    Dim MsgSender As JobMessageSender
    Dim JobRun As JobRun
    ''' <summary>
    ''' Exists only while the instance is MasterService and JobMonitorFolder names an existing
    ''' folder; see StartJobWatcher.
    ''' </summary>
    Dim jobWatcher As FileSystemWatcher

    ''' <summary>
    ''' Only the queue is built here; everything else is set up in Start, which must run on a thread
    ''' that can block until shutdown.
    ''' </summary>
    Public Sub New()
        InternalMessages = New BlockingCollection(Of cMessage)
    End Sub

    ''' <summary>
    ''' Performs startup in a fixed order and then blocks in the consumer loop. The bus must come
    ''' first because RefreshInstanceType, PostException and JobRun all use MsgSender. Each later
    ''' step has its own Try, so a failure in one step (the WCF client or job loading, for example)
    ''' does not stop the rest, and errors before the loop are logged or posted instead of thrown.
    ''' </summary>
    Public Sub Start()
        InitializeMessageBus()

        ' ORs TLS 1.1 and 1.2 into whatever protocols are already enabled for the process, keeping
        ' the existing flags, before any WCF or HTTP traffic starts.
        ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12

        Try
            ' Sets InstanceType, and for a UI instance may take the scheduler lock, before the WCF
            ' check below reads InstanceType.
            RefreshInstanceType()
        Catch ex As Exception
            LogHelper.Log(ex, "InstanceType", Nothing)
        End Try

        Try
            ' For LocalService and LocalServiceMasterLock instances no client is made. wcf then
            ' stays Nothing and ShouldRunInService returns False, so job commands run in this
            ' process.
            If Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalService And Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalServiceMasterLock Then
                InitializeWcfClient()
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "WcfClient", Nothing)
        End Try

        Try
            Dim Jobs As JobDataSet
            ' The named lock serializes this read of the job file with the saves in
            ' JobTimer_UpdateJobNextRun, which take the same name; the Using block releases it as
            ' soon as the load finishes.
            Using (New SystemLock("Global\SyncAndSave_Job", 1000))
                Jobs = JobHelper.LoadJobs()
            End Using
            Log = [Shared].LogHelper.GetLog(Nothing)
            ' If loading throws, JobRun stays Nothing and later job handlers fail inside their own
            ' Try blocks, which post errors without stopping the loop.
            JobRun = New JobRun(MsgSender, Jobs)
        Catch ex As Exception
            PostException(ex, "Load Configuration Error", SharedConstants.NoGuid)
        End Try

        Try
            CheckNetworkTime()
        Catch ex As Exception
            PostException(ex, "Finish Initialization Error", SharedConstants.NoGuid)
        End Try


        Try
            ' Announces readiness to other bus roles; the receiver filter drops Command messages
            ' from this role, so this thread does not receive its own announcement.
            MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.MainThreadStarted))
        Catch ex As Exception
            LogHelper.Log(ex, "MainThread", Nothing)
        End Try


        'We are in our own thread. Take as many as we get and process them in order. 
        Try
            ' Creates a watcher only when RefreshInstanceType above made this instance
            ' MasterService; otherwise it makes sure none is running.
            StartJobWatcher()
        Catch ex As Exception
            PostException(ex, "Start Job Watcher", SharedConstants.NoGuid)
        End Try

        ' GetConsumingEnumerable blocks while the queue is empty and ends only after
        ' CompleteAdding has been called and every remaining item has been taken, so messages
        ' queued before Shutdown are still processed. The per-message Try keeps one failing
        ' message from ending the loop.
        For Each cMsg In InternalMessages.GetConsumingEnumerable
            Try
                ProcessMessage(cMsg)
            Catch ex As Exception
                LogHelper.Log(ex, "ProcessMessage", Nothing)
            End Try
        Next

        Try
            LogHelper.Log("End of main thread.", "Shutdown", Nothing, TraceEventType.Information)
            ' Releasing MasterLock lets another instance become the scheduler; stopping the
            ' watcher keeps new files from being turned into queue items after the loop has ended.
            If MasterLock IsNot Nothing Then MasterLock.Dispose()
            StopJobWatcher()
        Catch ex As Exception
            LogHelper.Log(ex, "Shut Down", Nothing)
        End Try
        Try
            ' Exit runs on the UI thread; closing forms from this thread hangs once the UI loop has ended.
            Dim Main As Form = Application.OpenForms.OfType(Of MainForm).FirstOrDefault
            ' BeginInvoke queues Application.Exit onto MainForm's own thread and returns at once;
            ' when no MainForm is open nothing is invoked.
            If Main IsNot Nothing Then Main.BeginInvoke(New MethodInvoker(AddressOf Application.Exit))
        Catch ex As Exception
            LogHelper.Log(ex, "Shut Down", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Initialize our sender and receiver with our role.
    ''' </summary>
    Private Sub InitializeMessageBus()
        ' Both endpoints use Role; MsgSender wraps MsgSnd and must exist before any step below
        ' posts a message.
        MsgSnd = New cSender(Role)
        MsgSender = New JobMessageSender(MsgSnd)
        MsgReceiver = New cReceiver(Role)
        ' The filter accepts JobID messages from any sender, but accepts JobName, Job and Command
        ' messages only when their role differs from Role. A Command this thread sends, such as
        ' MainThreadStarted or RefreshUI, is therefore not fed back into its own queue, while a
        ' JobID request sent under this role still would be.
        MsgReceiver.Filter = (New cTypeEquals(SharedConstants.MessageType.JobID)).Or_((New cTypeEquals(SharedConstants.MessageType.JobName)).And_Not(New cRoleEquals(Role))).Or_((New cTypeEquals(SharedConstants.MessageType.Job)).And_Not(New cRoleEquals(Role))).Or_((New cTypeEquals(SharedConstants.MessageType.Command)).And_Not(New cRoleEquals(Role)))
        MsgReceiver.Filter.FilterName = "MainThread"
        ' Connect comes before StartAsync; from then on ReceiveMessage can run at any time, on a
        ' thread other than the one running Start.
        MsgReceiver.Connect()
        MsgReceiver.StartAsync()
    End Sub

    ''' <summary>
    ''' Something was posted to us! Get out the gloves and go to work.
    ''' </summary>
    ''' <param name="oMessage">The message we're working with.</param>
    Private Sub ReceiveMessage(oMessage As cMessage) Handles MsgReceiver.MessageReceived
        ' The check keeps most late messages out after shutdown, but CompleteAdding can still
        ' happen between the check and Add. Add then throws InvalidOperationException, which the
        ' empty catch absorbs.
        If Not InternalMessages.IsAddingCompleted Then
            'We are in a different thread. Any exceptions would be tough to hunt down.
            Try
                InternalMessages.Add(oMessage)
            Catch ex As Exception 'InvalidOperationException
                'Nothing to do. We have a different thread, we are shutting down by the time
                'we get here, or something weird happened.
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Routes each message by type. While Vars.Inst.EndJobs is set, Job, JobID and JobName messages
    ''' are dropped but Command messages still run. For example, if EndJobs is set while three job
    ''' messages are queued, all three are skipped, Count reaches 0 after the last one, and EndJobs
    ''' goes back to False so later job messages run normally.
    ''' </summary>
    Private Sub ProcessMessage(oMessage As cMessage)

        Select Case oMessage.Type
            Case SharedConstants.MessageType.Job
                If Not Vars.Inst.EndJobs Then ProcessJob(CType(oMessage, JobMessage))
            Case SharedConstants.MessageType.JobID
                If Not Vars.Inst.EndJobs Then ProcessJobID(CType(oMessage, JobIDMessage))
            Case SharedConstants.MessageType.JobName
                If Not Vars.Inst.EndJobs Then ProcessJobName(CType(oMessage, JobNameMessage))
            Case SharedConstants.MessageType.Command
                ProcessCommand(CType(oMessage, CommandMessage))
        End Select
        If InternalMessages.Count = 0 AndAlso Vars.Inst.EndJobs Then Vars.Inst.EndJobs = False
    End Sub

    ''' <summary>
    ''' Only the GetJob command is acted on; any other command is ignored without a status.
    ''' </summary>
    Private Sub ProcessJobName(Msg As JobNameMessage)

        Select Case Msg.Command
            Case JobNameMessage.CommandType.GetJob
                Try
                    ' The reserved name "_RunTimer_" runs one timer pass instead of loading a job.
                    ' A file named _runtimer_.txt dropped in the watched folder becomes the name
                    ' "_RUNTIMER_" in OnJobWatcherCreated, which still matches here because the
                    ' comparison ignores case.
                    If Msg.JobName = "_RunTimer_" Then
                        JobTimer_TimeEvent(Now)
                    Else
                        PostStatus([Shared].My.Resources.General.StatusLoadingJob, SharedConstants.NoGuid)
                        ' Loads the job by name from the in-memory JobRun.Jobs and dispatches on
                        ' its JobType; a type not listed below runs nothing but still gets the
                        ' Ready statuses.
                        Dim JobMsg = JobHelper.LoadJob(Msg, JobRun.Jobs, Msg.Command)
                        PostStatus([Shared].My.Resources.General.Ready, SharedConstants.NoGuid)
                        Select Case JobMsg.Job.JobType
                            Case SharedConstants.JobType.Dispatch
                                JobRun.RunJobDispatch(JobMsg)
                            Case SharedConstants.JobType.Upload
                                JobRun.RunJobUpload(JobMsg)
                            Case SharedConstants.JobType.Download
                                JobRun.RunJobDownload(JobMsg)
                            Case SharedConstants.JobType.Gps
                                JobRun.RunJobGps(JobMsg)
                        End Select
                        ' The first Ready, sent with NoGuid, clears the loading status; this one
                        ' is tagged with the job's ID after its run returns.
                        PostStatus([Shared].My.Resources.General.Ready, JobMsg.Job.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Load JobName Error", SharedConstants.NoGuid)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Handles requests that name a job by ID. Delete and Start go to the service when
    ''' ShouldRunInService is true and run locally otherwise, while Edit, Export and Copy always
    ''' work on the local JobRun.Jobs. Whatever the command or outcome, a Ready status for the ID is
    ''' posted at the end.
    ''' </summary>
    Private Sub ProcessJobID(Msg As JobIDMessage)

        Select Case Msg.Command
            Case SharedConstants.JobIDCommandType.Edit
                Try
                    PostStatus([Shared].My.Resources.General.StatusLoadingJob, Msg.JobID)
                    Dim JobMsg = JobHelper.LoadJob(Msg, JobRun.Jobs, SharedConstants.JobCommandType.Edit)
                    ' Edit only loads the job and posts it back as a JobMessage; nothing is
                    ' changed here.
                    MsgSender.PostJob(JobMsg)
                Catch ex As Exception
                    PostException(ex, "Edit Job Error", Msg.JobID)
                End Try

            Case SharedConstants.JobIDCommandType.Delete
                Try
                    ' In service mode only the ID is passed on; this branch posts no status or job
                    ' list of its own.
                    If ShouldRunInService() Then
                        wcf.DeleteJob(Msg.JobID)
                    Else
                        PostStatus([Shared].My.Resources.General.StatusDeletingJob, Msg.JobID)
                        JobHelper.DeleteJob(Msg.JobID, JobRun.Jobs)
                        PostJobList(Msg.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Delete Job Error", Msg.JobID)
                End Try

            Case SharedConstants.JobIDCommandType.Start
                Try
                    If ShouldRunInService() Then
                        wcf.StartJobID(Msg.JobID)
                    Else
                        PostStatus([Shared].My.Resources.General.StatusLoadingJob, Msg.JobID)

                        ' The job is loaded from JobRun.Jobs with the Start command type, then run
                        ' by the JobRun method for its type; an unlisted type runs nothing.
                        Dim JobMsg = JobHelper.LoadJob(Msg, JobRun.Jobs, SharedConstants.JobCommandType.Start)
                        Select Case JobMsg.Job.JobType
                            Case SharedConstants.JobType.Dispatch
                                JobRun.RunJobDispatch(JobMsg)
                            Case SharedConstants.JobType.Upload
                                JobRun.RunJobUpload(JobMsg)
                            Case SharedConstants.JobType.Download
                                JobRun.RunJobDownload(JobMsg)
                            Case SharedConstants.JobType.Gps
                                JobRun.RunJobGps(JobMsg)
                        End Select

                        ' Both lists are sent again after a local run, reflecting whatever the run
                        ' changed in JobRun.Jobs and in the log.
                        PostJobList(Msg.JobID)
                        PostLogList(Msg.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Load JobID Error", Msg.JobID)
                End Try

            Case SharedConstants.JobIDCommandType.Export
                Try
                    ' Export needs a target file: with no FileName nothing is loaded or written
                    ' and only the closing Ready is posted. The job is loaded with the Save
                    ' command type before ExportJob writes it, and a result message names the
                    ' created file.
                    If Not Msg.FileName Is Nothing Then
                        PostStatus([Shared].My.Resources.General.StatusLoadingJob, Msg.JobID)
                        Dim JobMsg = JobHelper.LoadJob(Msg, JobRun.Jobs, SharedConstants.JobCommandType.Save)
                        PostStatus([Shared].My.Resources.General.StatusExportingJob, Msg.JobID)
                        JobHelper.ExportJob(JobMsg, Msg.FileName)
                        MsgSender.PostResult(String.Format([Shared].My.Resources.General.FileCreated, Msg.FileName), [Shared].My.Resources.General.JobExport, Msg.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Export Job Error", Msg.JobID)
                End Try

            Case SharedConstants.JobIDCommandType.Copy
                Try
                    PostStatus([Shared].My.Resources.General.StatusCopyingJob, Msg.JobID)
                    ' CopyJob is given the request and JobRun.Jobs; the job list is then re-posted
                    ' from JobRun.Jobs.
                    JobHelper.CopyJob(Msg, JobRun.Jobs)
                    PostJobList(Msg.JobID)
                Catch ex As Exception
                    PostException(ex, "Delete Job Error", Msg.JobID)
                End Try

        End Select
        PostStatus([Shared].My.Resources.General.Ready, Msg.JobID)
    End Sub

    ''' <summary>
    ''' True only when the settings choose the Service background process, a WCF client exists and
    ''' the client reports itself connected. When the connection is down the same request falls back
    ''' to this process: a Start with BackgroundProcessType Service but IsConnected False runs
    ''' through JobRun locally.
    ''' </summary>
    Private Function ShouldRunInService() As Boolean
        If Vars.Inst.Vals.BackgroundProcessType = SharedConstants.BackgroundProcessType.Service AndAlso wcf IsNot Nothing AndAlso wcf.IsConnected Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Handles full JobMessage requests. Start, RunOne, RunVisible, RunSubmissions, RunError, Save
    ''' and the ViewSubmission commands are forwarded to the service as a contract when
    ''' ShouldRunInService is true. Preview, the other view commands and RunClearLookup always run
    ''' here. Each branch catches its own errors and posts them with the job's ID, then a Ready
    ''' status for the job follows.
    ''' </summary>
    Private Sub ProcessJob(Msg As JobMessage)
        Dim command = Msg.Command

        Select Case command
            Case SharedConstants.JobCommandType.Start
                Try
                    If ShouldRunInService() Then
                        wcf.StartJobContract(JobHelper.GetContractFromMessage(Msg))
                    Else
                        ' Local runs choose the JobRun method by JobType; an unlisted type runs
                        ' nothing, but the job and log lists are still re-sent.
                        Select Case Msg.Job.JobType
                            Case SharedConstants.JobType.Upload
                                JobRun.RunJobUpload(Msg)
                            Case SharedConstants.JobType.Download
                                JobRun.RunJobDownload(Msg)
                            Case SharedConstants.JobType.Dispatch
                                JobRun.RunJobDispatch(Msg)
                            Case SharedConstants.JobType.Gps
                                JobRun.RunJobGps(Msg)
                        End Select
                        PostJobList(Msg.Job.JobID)
                        PostLogList(Msg.Job.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Run Job Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.RunOne
                Try
                    If ShouldRunInService() Then
                        wcf.StartJobContract(JobHelper.GetContractFromMessage(Msg))
                    Else
                        ' Locally RunOne acts only on Download jobs; for any other type no job
                        ' runs, although the job and log lists are still sent.
                        Select Case Msg.Job.JobType
                            Case SharedConstants.JobType.Download
                                JobRun.RunJobDownload(Msg)

                        End Select
                        PostJobList(Msg.Job.JobID)
                        PostLogList(Msg.Job.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Run Job One Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.RunVisible
                Try
                    If ShouldRunInService() Then
                        wcf.StartJobContract(JobHelper.GetContractFromMessage(Msg))
                    Else
                        ' RunVisible runs Download and Gps jobs locally; other types only get the
                        ' list refresh.
                        Select Case Msg.Job.JobType
                            Case SharedConstants.JobType.Download
                                JobRun.RunJobDownload(Msg)
                            Case SharedConstants.JobType.Gps
                                JobRun.RunJobGps(Msg)
                        End Select
                        PostJobList(Msg.Job.JobID)
                        PostLogList(Msg.Job.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Run Job Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.RunSubmissions
                Try
                    If ShouldRunInService() Then
                        wcf.StartJobContract(JobHelper.GetContractFromMessage(Msg))
                    Else
                        ' RunSubmissions is a Download-only operation here and uses
                        ' JobRun.RunSubmissions instead of the full download run.
                        Select Case Msg.Job.JobType
                            Case SharedConstants.JobType.Download
                                JobRun.RunSubmissions(Msg)
                        End Select
                        PostJobList(Msg.Job.JobID)
                        PostLogList(Msg.Job.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Run Job Submissions", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.RunError
                Try
                    If ShouldRunInService() Then
                        wcf.StartJobContract(JobHelper.GetContractFromMessage(Msg))
                    Else
                        ' Download, Dispatch and Gps jobs each have their own error re-run; Upload
                        ' jobs have no error branch, so nothing runs for them.
                        Select Case Msg.Job.JobType
                            Case SharedConstants.JobType.Download
                                JobRun.RunErrorsDownload(Msg)
                            Case SharedConstants.JobType.Dispatch
                                JobRun.RunErrorsDispatch(Msg)
                            Case SharedConstants.JobType.Gps
                                JobRun.RunErrorsGps(Msg)

                        End Select
                        PostJobList(Msg.Job.JobID)
                        PostLogList(Msg.Job.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Run Errors Job Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.Save
                Try
                    ' The service receives both the ID and the full contract; locally SaveJob is
                    ' given the message and JobRun.Jobs, and the job list is re-posted afterwards.
                    If ShouldRunInService() Then
                        wcf.SaveJob(Msg.Job.JobID, JobHelper.GetContractFromMessage(Msg))
                    Else
                        PostStatus([Shared].My.Resources.General.StatusSavingJob, Msg.Job.JobID)
                        JobHelper.SaveJob(Msg, JobRun.Jobs)
                        PostJobList(Msg.Job.JobID)
                    End If
                Catch ex As Exception
                    PostException(ex, "Save Job Error", Msg.Job.JobID)
                End Try

            ' All three preview commands share this branch and never go to the service. Only
            ' Dispatch jobs tell them apart: plain Preview uses the upload preview, while
            ' PreviewAuto and PreviewSubmissions use PreviewDispatch.
            Case SharedConstants.JobCommandType.Preview, SharedConstants.JobCommandType.PreviewAuto, SharedConstants.JobCommandType.PreviewSubmissions
                Try
                    Select Case Msg.Job.JobType
                        Case SharedConstants.JobType.Upload
                            JobRun.PreviewUpload(Msg)
                        Case SharedConstants.JobType.Download
                            JobRun.PreviewDownload(Msg)
                        Case SharedConstants.JobType.Dispatch
                            If Msg.Command = SharedConstants.JobCommandType.Preview Then
                                JobRun.PreviewUpload(Msg)
                            Else
                                JobRun.PreviewDispatch(Msg)
                            End If
                        Case SharedConstants.JobType.Gps
                            JobRun.PreviewGps(Msg)
                    End Select
                Catch ex As Exception
                    PostException(ex, "Preview Job Error", Msg.Job.JobID)
                End Try


            Case SharedConstants.JobCommandType.ViewSnapshot
                Try
                    ' LoadSnapshot receives the message, and the same message object is then
                    ' posted back on the bus.
                    JobHelper.LoadSnapshot(Msg)
                    MsgSender.PostJob(Msg)
                Catch ex As Exception
                    PostException(ex, "View Snapshot Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.ViewForm, SharedConstants.JobCommandType.ViewForms
                Try
                    PostStatus(String.Format([Shared].My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
                    ' Dispatch, Upload and Gps jobs load their trees without a template. Download
                    ' jobs first fetch the form template and convert it using the grid,
                    ' single-repeat and fleet options of both the job and the message, then pass
                    ' the converted template. The final False differs from the map view below,
                    ' which passes True together with a blank submission.
                    Select Case Msg.Job.JobType
                        Case SharedConstants.JobType.Dispatch, SharedConstants.JobType.Upload, SharedConstants.JobType.Gps
                            JobHelper.LoadTrees(Msg, Nothing, MsgSender, New JobResult(Msg.Job.JobID, Msg.Job.JobType, Vars.Inst.Debug), Nothing, False)
                        Case SharedConstants.JobType.Download
                            Dim Template = DFImport.GetFormTemplate(Msg.Job, MsgSender, False)
                            Dim NewTemplate = DFParser.GetTemplateFromTemplate(Template, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.NetworkFleet, Msg.NetworkFleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)
                            JobHelper.LoadTrees(Msg, Nothing, MsgSender, New JobResult(Msg.Job.JobID, Msg.Job.JobType, Vars.Inst.Debug), NewTemplate, False)
                    End Select
                    MsgSender.PostJob(Msg)
                Catch ex As Exception
                    PostException(ex, "Load Tree Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.ViewFormMap
                Try
                    PostStatus(String.Format([Shared].My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
                    Select Case Msg.Job.JobType
                        Case SharedConstants.JobType.Download
                            ' Only Download jobs build anything here: the template is fetched and
                            ' converted inline, a blank submission is created from it, and both go
                            ' to LoadTrees with True. For other job types the message is posted
                            ' back as received.
                            Dim Template = DFParser.GetTemplateFromTemplate(DFImport.GetFormTemplate(Msg.Job, MsgSender, False), Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.NetworkFleet, Msg.NetworkFleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)
                            Dim BlankSubmission = DFImport.GetBlankSubmission(Msg.Job, MsgSender, Template, Msg.NetworkFleet, Msg.Fleetmatics)
                            JobHelper.LoadTrees(Msg, BlankSubmission, MsgSender, New JobResult(Msg.Job.JobID, Msg.Job.JobType, Vars.Inst.Debug), Template, True)
                    End Select
                    MsgSender.PostJob(Msg)
                Catch ex As Exception
                    PostException(ex, "Load Tree Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.ViewSubmission, SharedConstants.JobCommandType.ViewSubmissionWhere, SharedConstants.JobCommandType.ViewSubmissionMaps
                Try
                    If ShouldRunInService() Then
                        ' In service mode the contract is forwarded and nothing is posted back
                        ' here; locally the submissions are downloaded into a new JobResult and
                        ' the message is then posted.
                        wcf.StartJobContract(JobHelper.GetContractFromMessage(Msg))
                    Else
                        PostStatus(String.Format([Shared].My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
                        JobHelper.DownloadSubmissions(Msg, MsgSender, New JobResult(Msg.Job.JobID, Msg.Job.JobType, Vars.Inst.Debug), Nothing)
                        MsgSender.PostJob(Msg)
                    End If
                Catch ex As Exception
                    PostException(ex, "Download Submissions Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.ViewFields
                Try
                    PostStatus(String.Format([Shared].My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
                    JobHelper.LoadFields(Msg, MsgSender)
                    MsgSender.PostJob(Msg)
                Catch ex As Exception
                    PostException(ex, "Load Fields Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.ViewDevices
                Try
                    PostStatus(String.Format([Shared].My.Resources.General.StatusReceivingDevice, Msg.Job.JobName), Msg.Job.JobID)
                    JobHelper.LoadDevices(Msg, MsgSender)
                    MsgSender.PostJob(Msg)
                Catch ex As Exception
                    PostException(ex, "Load Devices Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.ViewTemplate
                Try
                    PostStatus(String.Format([Shared].My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
                    ' Unlike the other view commands, no JobMessage is posted afterwards, and
                    ' GetFormTemplate is called with True where the view paths above pass False.
                    DFImport.GetFormTemplate(Msg.Job, MsgSender, True)
                Catch ex As Exception
                    PostException(ex, "Download Template Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.ViewReports
                Try
                    PostStatus(String.Format([Shared].My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
                    JobHelper.LoadReportTemplates(Msg, MsgSender, True)
                    MsgSender.PostJob(Msg)
                Catch ex As Exception
                    PostException(ex, "Download Report Template Error", Msg.Job.JobID)
                End Try

            Case SharedConstants.JobCommandType.RunClearLookup
                Try
                    PostStatus(String.Format([Shared].My.Resources.General.StatusClearingLookup, Msg.Job.JobName), Msg.Job.JobID)
                    ' Clearing a lookup always runs in this process, even in service mode.
                    DFExport.DeleteLookup(Msg, MsgSender, True)
                Catch ex As Exception
                    PostException(ex, "Clear Lookup Error", Msg.Job.JobID)
                End Try

        End Select
        ' Posted after every command, including ones that failed or matched no case, so the last
        ' status sent for the job is Ready.
        PostStatus([Shared].My.Resources.General.Ready, Msg.Job.JobID)
    End Sub

    ''' <summary>
    ''' Handles bus commands, which run even while EndJobs is set, unlike job messages. Most
    ''' branches catch and post their own errors, but the RunTimer branch and the Shutdown
    ''' bookkeeping rely on the catch in Start's loop.
    ''' </summary>
    Private Sub ProcessCommand(Msg As CommandMessage)

        Select Case Msg.Command
            Case SharedConstants.CommandMessageType.Configuration
                Try
                    PostConfiguration()
                Catch ex As Exception
                    PostException(ex, "Post Configuration Error", Nothing)
                End Try
            ' ToggleTimer and Start both rebuild the job timer from scratch; RefreshJobTimer does
            ' nothing for the local service instance types.
            Case SharedConstants.CommandMessageType.ToggleTimer, SharedConstants.CommandMessageType.Start
                Try
                    RefreshJobTimer()
                Catch ex As Exception
                    PostException(ex, "Toggle Timer", Nothing)
                End Try
            Case SharedConstants.CommandMessageType.InstanceChanged
                Try
                    ' The instance type is re-evaluated first because StartJobWatcher creates or
                    ' stops the watcher based on it.
                    RefreshInstanceType()
                    StartJobWatcher()
                Catch ex As Exception
                    PostException(ex, "Refresh Instance Type", Nothing)
                End Try
            Case SharedConstants.CommandMessageType.RunTimer
                ' Runs one timer pass at once on this thread; any exception goes to the catch in
                ' Start's loop.
                JobTimer_TimeEvent(Now)

            Case SharedConstants.CommandMessageType.CancelJobID
                Try
                    ' Cancelling works only through the service; without a WCF client the request
                    ' is ignored.
                    If wcf IsNot Nothing Then
                        wcf.CancelJobID(Msg.JobID)
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Cancel Job")
                End Try
            Case SharedConstants.CommandMessageType.Shutdown
                ' After the guard, the service connection is closed and the job dataset saved,
                ' each in its own Try, so a failure in one does not skip the other. CompleteAdding
                ' comes last: items already queued are still processed, but nothing new can be
                ' added, and Start's loop ends once the queue is empty.
                If ShuttingDown Then Exit Select
                ShuttingDown = True
                LogHelper.Log("Received Shutdown request.", "Shut Down", Nothing, TraceEventType.Information)
                Try
                    If wcf IsNot Nothing Then wcf.Disconnect()
                Catch ex As Exception
                    LogHelper.Log(ex, "Shut Down")
                End Try
                Try
                    FileHelper.SaveJob2DataSet(JobRun.Jobs)
                Catch ex As Exception
                    LogHelper.Log(ex, "Shutdown")
                End Try
                InternalMessages.CompleteAdding()

            Case SharedConstants.CommandMessageType.CheckForUpdates
                ' Update checks are skipped while EndJobs is set, the same as job messages.
                If Vars.Inst.EndJobs Then Exit Select
                Try
                    CheckForUpdates()
                Catch ex As Exception
                    PostException(ex, "Check Updates", Nothing)
                End Try

            Case SharedConstants.CommandMessageType.UploadLogs
                Try
                    ' Ready is posted after the upload whether or not it failed.
                    LogHelper.UploadLogs(MsgSender)
                Catch ex As Exception
                    PostException(ex, "Send Log", Nothing)
                End Try
                PostStatus([Shared].My.Resources.General.Ready, Nothing)

            Case SharedConstants.CommandMessageType.StartShutdownTimer
                Try
                    ' Creating the shutdown timer lets shutdown wait until the queue is empty; see
                    ' ShutdownTimerTimedEvent.
                    StartShutdownTimer()
                Catch ex As Exception
                    PostException(ex, "Start Shutdown Timer Error", SharedConstants.NoGuid)
                End Try

            Case SharedConstants.CommandMessageType.ConnectToService
                Try
                    If wcf IsNot Nothing Then
                        ' Reconnects on request with both arguments at 1000, where the first
                        ' connect in InitializeWcfClient passes 1000 and 0.
                        wcf.Connect(1000, 1000)
                    End If
                Catch ex As Exception
                    PostException(ex, "Connect To Service Error", SharedConstants.NoGuid)
                End Try

            Case SharedConstants.CommandMessageType.SettingsChangedInClient
                Try
                    If wcf IsNot Nothing Then
                        ' Pushes this process's current settings to the service; without a WCF
                        ' client the command does nothing.
                        wcf.SettingsChangedInClient(Vars.Inst.Settings)
                    End If
                Catch ex As Exception
                    PostException(ex, "Send Changed Settings Error", SharedConstants.NoGuid)
                End Try

            Case SharedConstants.CommandMessageType.LicenseChangedInClient
                Try
                    If wcf IsNot Nothing Then
                        wcf.LicenseChangedInClient()
                    End If
                Catch ex As Exception
                    PostException(ex, "License Changed In Client", Nothing)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' If the time check throws, the Ready status is skipped and the exception reaches Start, which
    ''' posts it under the Finish Initialization Error title.
    ''' </summary>
    Private Sub CheckNetworkTime()
        PostStatus([Shared].My.Resources.General.StatusTime, SharedConstants.NoGuid)
        NetworkTimeHelper.CheckNetworkTime()
        PostStatus([Shared].My.Resources.General.Ready, SharedConstants.NoGuid)
    End Sub

    ''' <summary>
    ''' The LicenseChangedInClient command is sent before the version message. Because the receiver
    ''' filter drops Command messages from this role, other roles handle that command and this
    ''' thread does not. A failure at any step is posted, and Ready is still sent afterwards.
    ''' </summary>
    Private Sub CheckForUpdates()
        PostStatus([Shared].My.Resources.General.StatusUpdates, SharedConstants.NoGuid)
        Try
            Dim Message As VersionMessage = ApplicationHelper.CheckForUpdates()
            MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.LicenseChangedInClient))
            MsgSender.SendMessage(Message)
        Catch ex As Exception
            PostException(ex, "Check Updates Error", Nothing)
        End Try
        PostStatus([Shared].My.Resources.General.Ready, SharedConstants.NoGuid)
    End Sub

    ''' <summary>
    ''' Answers a Configuration command with the job list, the log list for a Nothing job ID, and
    ''' then RefreshUI, in that order.
    ''' </summary>
    Private Sub PostConfiguration()
        PostJobList(Nothing)
        PostLogList(Nothing)
        MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.RefreshUI))
    End Sub

    ''' <summary>
    ''' Skipped for the local service instance types. By default the list is built from the
    ''' in-memory JobRun.Jobs; ForceRefresh instead hands GetJobList a Nothing dataset variable,
    ''' which the timer uses on non-scheduler instances. JobID only tags a logged failure, and
    ''' errors never reach the caller.
    ''' </summary>
    Private Sub PostJobList(JobID As Guid, Optional ForceRefresh As Boolean = False)
        Try
            If Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalService And Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalServiceMasterLock Then
                Dim JobListData As JobListDataSet = Nothing
                If ForceRefresh Then
                    Dim NewJobs As JobDataSet = Nothing
                    JobListData = JobHelper.GetJobList(NewJobs)
                Else
                    JobListData = JobHelper.GetJobList(JobRun.Jobs)
                End If
                Dim JobListMessage As New JobListMessage(JobListData)
                MsgSender.SendMessage(JobListMessage)
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "PostJobList", JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same local-service guard as PostJobList; the log for JobID is read from LogHelper
    ''' on each call, not from the Log field.
    ''' </summary>
    Private Sub PostLogList(JobID As Guid)
        Try
            If Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalService And Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalServiceMasterLock Then
                Dim LogMessage As New LogListMessage([Shared].LogHelper.GetLog(JobID))
                MsgSender.SendMessage(LogMessage)
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "PostLogList", JobID)
        End Try
    End Sub

    ''' <summary>
    ''' The log entry and the bus ErrorMessage carry the same title and job ID. Unlike PostJobList,
    ''' this method does not catch its own errors, so a failing send propagates to the caller.
    ''' </summary>
    Public Sub PostException(ex As Exception, Title As String, JobID As Guid)
        LogHelper.Log(ex, Title, JobID)
        Dim ExceptionMessage As New ErrorMessage(ex, Title, JobID)
        MsgSender.SendMessage(ExceptionMessage)
    End Sub

    ''' <summary>
    ''' Turns a JobResult into an InformationMessage carrying its ID, message and title.
    ''' </summary>
    Private Sub PostResult(Result As JobResult)
        Dim Message As New InformationMessage(Result.JobID, Result.Message, Result.Title)
        MsgSender.SendMessage(Message)
    End Sub

    Public Sub PostStatus(Status As String, JobID As Guid)
        PostStatus(Status, JobID, False, False)
    End Sub

    ''' <summary>
    ''' Ready is never logged, and other statuses are logged only when Debug is on; the
    ''' StatusMessage is sent in every case, with both flags passed through (ResultReported sets
    ''' ShowMessageBox).
    ''' </summary>
    Public Sub PostStatus(Status As String, JobID As Guid, ShowMessageBox As Boolean, ShowInNewMessageBox As Boolean)
        If Not Status = [Shared].My.Resources.General.Ready Then
            If Vars.Inst.Debug Then LogHelper.Log(Status, "Status", JobID, TraceEventType.Information)
        End If
        MsgSender.SendMessage(New StatusMessage(Status, JobID, ShowMessageBox, ShowInNewMessageBox))
    End Sub


#Region "Timers"
    ''' <summary>
    ''' Created at most once, so later requests leave a running timer alone. It fires every 2000 ms
    ''' and repeats because AutoReset is on.
    ''' </summary>
    Private Sub StartShutdownTimer()
        If ShutdownTimer Is Nothing Then
            ShutdownTimer = New System.Timers.Timer(2000)
            ShutdownTimer.AutoReset = True
            AddHandler ShutdownTimer.Elapsed, AddressOf ShutdownTimerTimedEvent
            ShutdownTimer.Enabled = True
        End If
    End Sub

    Private Sub ShutdownTimerTimedEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Shutdown is queued only when the queue is empty, so pending work finishes first: with
        ' five messages queued, the timer keeps waiting two seconds at a time until they have been
        ' taken. The message being processed has already left the queue, so Shutdown can land
        ' behind it while it runs. A Shutdown added after completion throws and is ignored.
        If InternalMessages.Count = 0 AndAlso Not InternalMessages.IsAddingCompleted Then
            Try
                InternalMessages.Add(New CommandMessage(SharedConstants.CommandMessageType.Shutdown))
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Recomputes next run dates first, then always discards any existing timer and starts a new
    ''' one. The interval is 60000 ms by default and 10000 ms when the license has the WindowsTask
    ''' feature. The local service instance types get no timer from here.
    ''' </summary>
    Private Sub RefreshJobTimer()
        If Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalService And Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalServiceMasterLock Then
            JobTimer_UpdateJobNextRun(Now)
            If Not JobTimer Is Nothing Then
                ' Stopping and unhooking the old timer keeps two timers from both queuing RunTimer
                ' messages.
                JobTimer.Stop()
                RemoveHandler JobTimer.Elapsed, AddressOf OnJobTimedEvent
                JobTimer = Nothing
            End If
            If JobTimer Is Nothing Then
                Dim JobInterval As Double = 60000
                If Vars.Inst.License.Features.HasFlag(SharedConstants.Features.WindowsTask) Then
                    'Basic doesn't go less than a minute.
                    JobInterval = 10000
                End If
                JobTimer = New System.Timers.Timer(JobInterval)
                AddHandler JobTimer.Elapsed, AddressOf OnJobTimedEvent
                JobTimer.Enabled = True
            End If
        End If
    End Sub

    Private Sub OnJobTimedEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            ' A RunTimer is queued only when the queue is empty, so at most one can wait. While a
            ' long job runs with an empty queue, the first tick adds one, and later ticks see
            ' Count 1 and skip.
            If InternalMessages.Count = 0 Then
                InternalMessages.Add(New CommandMessage(SharedConstants.CommandMessageType.RunTimer))
            End If
        Catch ex As Exception
            LogHelper.Log(ex.Message, "OnJobTimedEvent", Nothing, TraceEventType.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Performs one scheduler pass. Non-local-service instances first reload settings under the
    ''' settings lock and re-evaluate the instance type and the watcher. Scheduler types
    ''' (LocalServiceMasterLock and MasterService) then queue due jobs, recompute next run dates and
    ''' check the update time. Every other type only re-sends the job list, with ForceRefresh, and
    ''' the log list.
    ''' </summary>
    Private Sub JobTimer_TimeEvent(ByVal CurrentTime As DateTime)
        If Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalService And Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalServiceMasterLock Then
            Try
                Using SystemLock = New SystemLock("Global\SyncAndSave_Settings", 1000)
                    Vars.Inst.Settings = FileHelper.GetSettingsDataSet()
                End Using
            Catch ex As Exception
                LogHelper.Log(ex, "JobTimer TimeEvent")
            End Try
            Try
                RefreshInstanceType()
                StartJobWatcher()
            Catch ex As Exception
                LogHelper.Log(ex, "JobTimer Instance")
            End Try
        End If

        If Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalServiceMasterLock Or Vars.Inst.InstanceType = SharedConstants.InstanceType.MasterService Then
            ' RunJobs reads JobRun.Jobs as it is now, so jobs due at CurrentTime are queued before
            ' their next run dates are advanced; for MasterService, UpdateJobNextRun then replaces
            ' JobRun.Jobs with a fresh load.
            JobTimer_RunJobs(CurrentTime)
            JobTimer_UpdateJobNextRun(CurrentTime)
            JobTimer_CheckUpdates(CurrentTime)
        Else
            PostJobList(Nothing, True)
            PostLogList(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Instance types treat next run dates differently. LocalServiceMasterLock updates its
    ''' in-memory jobs and takes the job lock only to save. MasterService, and UI or WindowsTaskRun
    ''' when RunTimer is off, reload the dataset under the lock, update it, save if anything changed
    ''' and re-post the list. Other types do nothing.
    ''' </summary>
    Private Sub JobTimer_UpdateJobNextRun(ByVal CurrentTime As DateTime)
        Try
            Select Case Vars.Inst.InstanceType
                Case SharedConstants.InstanceType.LocalServiceMasterLock
                    Dim Save As Boolean = False
                    For Each JobRow As JobDataSet.JobRow In JobRun.Jobs.Job
                        ' Deleted rows are skipped because reading the fields of a deleted DataRow
                        ' throws.
                        If Not JobRow.RowState = DataRowState.Deleted Then
                            If JobHelper.SetNextRunDate(JobRow, CurrentTime) Then Save = True
                        End If
                    Next
                    ' The file is written only when SetNextRunDate reported a change for at least
                    ' one row.
                    If Save Then
                        Using (New SystemLock("Global\SyncAndSave_Job", 1000))
                            FileHelper.SaveJobDataSet(Nothing, JobRun.Jobs)
                        End Using
                    End If
                Case SharedConstants.InstanceType.MasterService
                    Using (New SystemLock("Global\SyncAndSave_Job", 1000))
                        ' The reload, update and save all happen inside one hold of the job lock,
                        ' so another holder of the same named lock cannot write the file in
                        ' between.
                        JobRun.Jobs = FileHelper.GetJobDataSet(Nothing, 1)
                        Dim Save As Boolean = False
                        For Each JobRow As JobDataSet.JobRow In JobRun.Jobs.Job
                            If Not JobRow.RowState = DataRowState.Deleted Then
                                If JobHelper.SetNextRunDate(JobRow, CurrentTime) Then Save = True
                            End If
                        Next
                        If Save Then
                            FileHelper.SaveJobDataSet(Nothing, JobRun.Jobs)
                        End If
                    End Using
                    PostJobList(Nothing, False)
                Case SharedConstants.InstanceType.WindowsTaskRun, SharedConstants.InstanceType.UI
                    ' With RunTimer set, UI and WindowsTaskRun instances leave the next run dates
                    ' unchanged.
                    If Not Vars.Inst.Vals.RunTimer Then
                        Using (New SystemLock("Global\SyncAndSave_Job", 1000))
                            JobRun.Jobs = FileHelper.GetJobDataSet(Nothing, 1)
                            Dim Save As Boolean = False
                            For Each JobRow As JobDataSet.JobRow In JobRun.Jobs.Job
                                If Not JobRow.RowState = DataRowState.Deleted Then
                                    If JobHelper.SetNextRunDate(JobRow, CurrentTime) Then Save = True
                                End If
                            Next
                            If Save Then
                                FileHelper.SaveJobDataSet(Nothing, JobRun.Jobs)
                            End If
                        End Using
                        PostJobList(Nothing, False)
                    End If
            End Select
        Catch ex As Exception
            LogHelper.Log(ex, "JobTimer SetNextRun")
        End Try
    End Sub

    ''' <summary>
    ''' Collects jobs that are scheduled and due, and queues a Start JobIDMessage marked with the
    ''' Timer source for each one, so the jobs run later in the consumer loop, not inside this pass.
    ''' Nothing is queued when RunTimer is off.
    ''' </summary>
    Private Sub JobTimer_RunJobs(ByVal CurrentTime As DateTime)
        Try
            Dim JobIDs As New List(Of Guid)
            If Vars.Inst.Vals.RunTimer Then
                If Vars.Inst.Debug Then LogHelper.Log("RunTimer=True", "JobTimer", Nothing, TraceEventType.Information)
                For Each JobRow As JobDataSet.JobRow In JobRun.Jobs.Job
                    If Not JobRow.RowState = DataRowState.Deleted Then
                        ' A job qualifies only when Schedule is non-null and true and its
                        ' TimerTask says it should run at CurrentTime; the JobIDs check keeps an
                        ' ID from being listed twice.
                        If Not JobRow.IsScheduleNull AndAlso JobRow.Schedule AndAlso New TimerTask(JobRow).ShouldRunNow(CurrentTime) AndAlso Not JobIDs.Contains(JobRow.JobID) Then
                            JobIDs.Add(JobRow.JobID)
                        End If
                    End If
                Next
            Else
                If Vars.Inst.Debug Then LogHelper.Log("RunTimer = False", "JobTimer", Nothing, TraceEventType.Information)
            End If
            For Each ID In JobIDs
                Try
                    If Not InternalMessages.IsAddingCompleted Then
                        Dim JobIDMessage = New JobIDMessage(SharedConstants.JobIDCommandType.Start, ID, SharedConstants.JobSourceType.Timer)

                        ' Contains checks everything still queued, using JobIDMessage's equality,
                        ' so a second start for a job already waiting is not added; a failed Add
                        ' after shutdown is ignored.
                        If Not InternalMessages.Contains(JobIDMessage) Then InternalMessages.Add(JobIDMessage)
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
            LogHelper.Log(ex, "JobTimer Run")
        End Try
    End Sub

    Private Sub JobTimer_CheckUpdates(ByVal CurrentTime As DateTime)
        Try
            ' Queues CheckForUpdates when the pass falls in the configured hour and minute, and
            ' only for licenses without the WindowsTask feature. Those licenses use the 60000 ms
            ' interval, so normally a single pass sees the matching minute; a tick skipped because
            ' the queue was busy can miss it.
            If Vars.Inst.Vals.UpdateDate.Hour = CurrentTime.Hour Then
                If Vars.Inst.Vals.UpdateDate.Minute = CurrentTime.Minute AndAlso Not Vars.Inst.License.Features.HasFlag(SharedConstants.Features.WindowsTask) Then
                    Try
                        InternalMessages.Add(New CommandMessage(SharedConstants.CommandMessageType.CheckForUpdates))
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "JobTimer Updates")
        End Try
    End Sub

    ''' <summary>
    ''' Maps the configured background process type onto this instance's InstanceType and leaves the
    ''' local service types untouched. UserLogOn makes the instance WindowsTaskRun and Service makes
    ''' it UI, and both drop any scheduler lock. UI competes for the scheduler lock and becomes
    ''' MasterService while it holds it, WindowsTaskRun otherwise. InstanceTypeChanged is sent only
    ''' on a real change, and the early Exit Sub paths also skip the closing log line.
    ''' </summary>
    Public Sub RefreshInstanceType()
        If Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalServiceMasterLock AndAlso Not Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalService Then
            Select Case Vars.Inst.Vals.BackgroundProcessType

                Case SharedConstants.BackgroundProcessType.UserLogOn
                    If Vars.Inst.InstanceType = SharedConstants.InstanceType.LocalServiceMasterLock Then Exit Sub
                    If MasterLock IsNot Nothing Then
                        MasterLock.Dispose()
                        MasterLock = Nothing
                    End If
                    If Vars.Inst.InstanceType = SharedConstants.InstanceType.WindowsTaskRun Then Exit Sub
                    Vars.Inst.InstanceType = SharedConstants.InstanceType.WindowsTaskRun
                    MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.InstanceTypeChanged))

                Case SharedConstants.BackgroundProcessType.Service
                    If MasterLock IsNot Nothing Then
                        MasterLock.Dispose()
                        MasterLock = Nothing
                    End If
                    If Vars.Inst.InstanceType = SharedConstants.InstanceType.UI Then Exit Sub
                    Vars.Inst.InstanceType = SharedConstants.InstanceType.UI
                    MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.InstanceTypeChanged))

                Case SharedConstants.BackgroundProcessType.UI
                    Dim GotLock = False
                    ' The request lock is only probed: it is taken with a timeout argument of 1
                    ' and released at once. If another instance holds it, that instance has asked
                    ' for the scheduler, so GotLock stays False and this instance releases its own
                    ' MasterLock below. An instance that is itself requesting, marked by
                    ' RequestingMasterLock, skips the probe.
                    If Vars.Inst.RequestingMasterLock Then
                        GotLock = True
                    Else
                        Try
                            Dim RequestMasterLock As New SystemLock("Global\SyncAndSave_RequestMaster", 1)
                            RequestMasterLock.Dispose()
                            GotLock = True
                        Catch ex As TimeoutException
                            LogHelper.Log("Another instance has requested the scheduler lock.", "InstanceType", Nothing, TraceEventType.Information)
                        Catch ex As Exception
                            LogHelper.Log(ex, "GetRequestMasterLock")
                        End Try
                    End If
                    If GotLock Then
                        ' The scheduler account decides who may take the master lock. An empty
                        ' UIScheduleAccount allows any user; otherwise only a current Windows user
                        ' whose name matches, ignoring case, may take it. For any other account
                        ' neither case runs and MasterLock is left as it was.
                        Select Case Vars.Inst.Vals.UIScheduleAccount
                            Case ""
                                Try
                                    If MasterLock Is Nothing Then
                                        ' Taking the named master lock fails with TimeoutException
                                        ' when another instance already holds it, and MasterLock
                                        ' then stays Nothing; once the lock is held, the request
                                        ' flag is cleared.
                                        MasterLock = New SystemLock("Global\SyncAndSave_Master", 1)
                                        LogHelper.Log("Obtained new scheduler lock.", "InstanceType", Nothing, TraceEventType.Information)
                                    End If
                                    Vars.Inst.RequestingMasterLock = False
                                Catch ex As TimeoutException
                                    LogHelper.Log("Could not get new scheduler lock.", "InstanceType", Nothing, TraceEventType.Information)
                                Catch ex As Exception
                                    LogHelper.Log(ex, "GetMasterLock")
                                End Try
                            Case WindowsIdentity.GetCurrent().Name
                                Try
                                    If MasterLock Is Nothing Then
                                        MasterLock = New SystemLock("Global\SyncAndSave_Master", 1)
                                        LogHelper.Log("Refreshed scheduler lock.", "InstanceType", Nothing, TraceEventType.Information)
                                    End If
                                    Vars.Inst.RequestingMasterLock = False
                                Catch ex As TimeoutException
                                    LogHelper.Log("Could not refresh scheduler lock.", "InstanceType", Nothing, TraceEventType.Information)
                                Catch ex As Exception
                                    LogHelper.Log(ex, "GetMasterLock")
                                End Try
                        End Select
                    Else
                        If MasterLock IsNot Nothing Then
                            MasterLock.Dispose()
                            MasterLock = Nothing
                            LogHelper.Log("Released scheduler lock.", "InstanceType", Nothing, TraceEventType.Information)
                        End If
                    End If

                    ' Holding MasterLock is what makes this instance the scheduler; without it the
                    ' instance falls back to WindowsTaskRun.
                    If MasterLock Is Nothing Then
                        If Vars.Inst.InstanceType = SharedConstants.InstanceType.WindowsTaskRun Then Exit Sub
                        Vars.Inst.InstanceType = SharedConstants.InstanceType.WindowsTaskRun
                        MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.InstanceTypeChanged))
                    Else
                        If Vars.Inst.InstanceType = SharedConstants.InstanceType.MasterService Then Exit Sub
                        Vars.Inst.InstanceType = SharedConstants.InstanceType.MasterService
                        MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.InstanceTypeChanged))
                    End If
            End Select
            LogHelper.Log("Instance type changed to: " & Vars.Inst.InstanceType.ToString, "InstanceType", Nothing, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Only a MasterService instance watches the job folder, and only when JobMonitorFolder is set
    ''' and exists; a watcher that already exists is kept. Any other instance type stops the
    ''' watcher, so calling this after each instance-type refresh keeps the two in step.
    ''' </summary>
    Private Sub StartJobWatcher()
        Try
            If Vars.Inst.InstanceType = SharedConstants.InstanceType.MasterService Then
                If jobWatcher Is Nothing AndAlso Not Vars.Inst.Vals.JobMonitorFolder = "" Then
                    If Directory.Exists(Vars.Inst.Vals.JobMonitorFolder) Then
                        LogHelper.Log("Begin watching " & Vars.Inst.Vals.JobMonitorFolder, "Job Watcher", Nothing, TraceEventType.Information)
                        jobWatcher = New FileSystemWatcher(Vars.Inst.Vals.JobMonitorFolder)
                        ' An empty Filter watches every file name; only Created events are
                        ' handled.
                        jobWatcher.Filter = ""
                        AddHandler jobWatcher.Created, AddressOf OnJobWatcherCreated
                        jobWatcher.EnableRaisingEvents = True
                    End If
                End If
            Else
                StopJobWatcher()
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "StartJobWatcher")
        End Try
    End Sub

    Private Sub StopJobWatcher()
        Try
            If jobWatcher IsNot Nothing Then
                LogHelper.Log("Stopping job watcher", "Job Watcher", Nothing, TraceEventType.Information)
                ' The handler is removed and the watcher disposed; StartJobWatcher creates a new
                ' one on the next refresh that finds MasterService.
                RemoveHandler jobWatcher.Created, AddressOf OnJobWatcherCreated
                jobWatcher.Dispose()
                jobWatcher = Nothing
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "StopJobWatcher")
        End Try
    End Sub

    ''' <summary>
    ''' Turns each new file in the watched folder into a queued job request, then deletes the file.
    ''' The file name without its extension is upper-cased and tried as a Guid. "Nightly.txt" gives
    ''' "NIGHTLY", which is not a Guid, so a GetJob JobNameMessage is queued; a name that parses as
    ''' a Guid queues a Start JobIDMessage with the Timer source instead.
    ''' </summary>
    Private Sub OnJobWatcherCreated(sender As Object, e As System.IO.FileSystemEventArgs)
        Try
            If Vars.Inst.InstanceType = SharedConstants.InstanceType.MasterService Then
                Dim Key As Guid
                Dim ID As String = Path.GetFileNameWithoutExtension(e.Name).ToUpper
                If Guid.TryParse(ID, Key) Then
                    ' Add has no completion guard here: after shutdown it throws, the outer catch
                    ' logs the error, and the delete loop does not run, so the file stays.
                    InternalMessages.Add(New JobIDMessage(SharedConstants.JobIDCommandType.Start, Key, SharedConstants.JobSourceType.Timer))
                Else
                    InternalMessages.Add(New JobNameMessage(JobNameMessage.CommandType.GetJob, ID))
                End If
                LogHelper.Log("Deleting " & e.FullPath, "Job Watcher", Nothing, TraceEventType.Information)
                'Try a couple times to try to allow who ever else is using the file to finish.
                For i = 0 To 10
                    Try
                        File.Delete(e.FullPath)
                        Exit For
                    Catch ex As IOException
                        Thread.Sleep(500)
                    End Try
                Next
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "OnJobWatcherCreated")
        End Try
    End Sub
#End Region


#Region "WcfClient"


    ''' <summary>
    ''' Creates the client and subscribes every handler before connecting, so events raised during
    ''' Connect reach them. The handlers turn service events straight into bus messages on whatever
    ''' thread raises them, without passing through InternalMessages. If Connect throws, wcf is
    ''' already assigned and the error is posted.
    ''' </summary>
    Private Sub InitializeWcfClient()
        Try
            wcf = New WcfClient

            AddHandler wcf.OnServiceStarting, AddressOf ServiceStarting
            AddHandler wcf.OnServiceStarted, AddressOf ServiceStarted
            AddHandler wcf.OnServiceStopping, AddressOf ServiceStopping
            AddHandler wcf.OnServiceStopped, AddressOf ServiceStopped

            AddHandler wcf.OnConnecting, AddressOf Connecting
            AddHandler wcf.OnConnected, AddressOf Connected
            AddHandler wcf.OnConnectionFailed, AddressOf ConnectionFailed
            AddHandler wcf.OnDisconnected, AddressOf Disconnected

            AddHandler wcf.OnStatusReported, AddressOf StatusReported
            AddHandler wcf.OnResultReported, AddressOf ResultReported
            AddHandler wcf.OnExceptionReported, AddressOf ExceptionReported

            AddHandler wcf.OnSettingsChangedInService, AddressOf SettingsChangedInService
            AddHandler wcf.OnLicenseChangedInService, AddressOf LicenseChangedInService
            AddHandler wcf.OnAvailableVersionChanged, AddressOf AvailableVersionChanged

            AddHandler wcf.OnJobStarted, AddressOf JobStarted
            AddHandler wcf.OnJobStopped, AddressOf JobStopped
            AddHandler wcf.OnJobUpdated, AddressOf JobUpdated
            AddHandler wcf.OnJobListUpdated, AddressOf JobListUpdated
            AddHandler wcf.OnLogListUpdated, AddressOf LogListUpdated


            wcf.Connect(1000, 0)
        Catch ex As Exception
            PostException(ex, "WcfClient", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each connection and service lifecycle event becomes a ServiceStatusMessage with the matching
    ''' status; the event's date is not used.
    ''' </summary>
    Private Sub Connecting(sender As Object, e As EventArgs(Of Date))
        MsgSender.SendMessage(New ServiceStatusMessage(SharedConstants.ServiceStatus.Connecting))
    End Sub

    Private Sub ConnectionFailed(sender As Object, e As EventArgs(Of Date))
        MsgSender.SendMessage(New ServiceStatusMessage(SharedConstants.ServiceStatus.ConnectionFailed))
    End Sub

    ''' <summary>
    ''' Unlike the other status forwarders, Connected also logs the endpoint text carried in Value2
    ''' and catches its own errors.
    ''' </summary>
    Private Sub Connected(sender As Object, e As EventArgs(Of Date, String))
        Try
            MsgSender.SendMessage(New ServiceStatusMessage(SharedConstants.ServiceStatus.Connected))
            LogHelper.Log("Connected to " & e.Value2, "WcfClient", Nothing, TraceEventType.Information)
        Catch ex As Exception
            PostException(ex, "WcfClient Connected Error", SharedConstants.NoGuid)
        End Try
    End Sub

    Private Sub Disconnected(sender As Object, e As EventArgs(Of Date))
        MsgSender.SendMessage(New ServiceStatusMessage(SharedConstants.ServiceStatus.Disconnected))
    End Sub

    Private Sub ServiceStarting(sender As Object, e As EventArgs(Of Date))
        MsgSender.SendMessage(New ServiceStatusMessage(SharedConstants.ServiceStatus.Starting))
    End Sub

    Private Sub ServiceStarted(sender As Object, e As EventArgs(Of Date))
        MsgSender.SendMessage(New ServiceStatusMessage(SharedConstants.ServiceStatus.Started))
    End Sub

    Private Sub ServiceStopping(sender As Object, e As EventArgs(Of Date))
        MsgSender.SendMessage(New ServiceStatusMessage(SharedConstants.ServiceStatus.Stopping))
    End Sub

    Private Sub ServiceStopped(sender As Object, e As EventArgs(Of Date))
        MsgSender.SendMessage(New ServiceStatusMessage(SharedConstants.ServiceStatus.Stopped))
    End Sub

    ''' <summary>
    ''' Value2 is the job ID and Value3 the status text; the status goes out like a local one,
    ''' including the Debug logging in PostStatus.
    ''' </summary>
    Private Sub StatusReported(sender As Object, e As EventArgs(Of Date, Guid, String))
        Try
            PostStatus(e.Value3, e.Value2)
        Catch ex As Exception
            LogHelper.Log(ex, "StatusReported")
        End Try
    End Sub

    ''' <summary>
    ''' Carries the same payload as StatusReported but is sent with ShowMessageBox set to True.
    ''' </summary>
    Private Sub ResultReported(sender As Object, e As EventArgs(Of Date, Guid, String))
        Try
            PostStatus(e.Value3, e.Value2, True, False)
        Catch ex As Exception
            LogHelper.Log(ex, "ResultReported")
        End Try
    End Sub

    ''' <summary>
    ''' Only the service's message text arrives, so it is wrapped in a new Exception and posted
    ''' under the title ServiceException for the reported job ID.
    ''' </summary>
    Private Sub ExceptionReported(sender As Object, e As EventArgs(Of Date, Guid, String))
        Try
            PostException(New Exception(e.Value3), "ServiceException", e.Value2)
        Catch ex As Exception
            LogHelper.Log(ex, "ExceptionThrown")
        End Try
    End Sub

    ''' <summary>
    ''' Service job start and stop are posted as the same loading and Ready statuses that local runs
    ''' use.
    ''' </summary>
    Private Sub JobStarted(sender As Object, e As EventArgs(Of Date, Guid))
        Try
            PostStatus([Shared].My.Resources.General.StatusLoadingJob, e.Value2)
        Catch ex As Exception
            LogHelper.Log(ex, "JobStarted")
        End Try
    End Sub

    Private Sub JobStopped(sender As Object, e As EventArgs(Of Date, Guid))
        Try
            PostStatus([Shared].My.Resources.General.Ready, e.Value2)
        Catch ex As Exception
            LogHelper.Log(ex, "JobStopped")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a JobMessage field by field from the service's JobContract, passing Nothing for one
    ''' constructor slot, and sends it on the bus. Because the filter drops Job messages from this
    ''' role, this thread does not receive it back.
    ''' </summary>
    Private Sub JobUpdated(sender As Object, e As EventArgs(Of Date, JobContract))
        Try
            Dim jc As JobContract = e.Value2

            Dim JobMessage As New JobMessage(jc.Command, jc.Source, jc.Job, jc.Schema, jc.Image, jc.Errors, jc.Snapshot, jc.Form, Nothing, jc.ResultTable, jc.Dispatch,
                                             jc.Device, jc.SubmissionKeyValue, jc.Jobs, jc.SubmissionList, jc.NetworkFleet, jc.Fleetmatics)
            MsgSender.SendMessage(JobMessage)
        Catch ex As Exception
            LogHelper.Log(ex, "JobUpdated")
        End Try
    End Sub

    Private Sub SettingsChangedInService(sender As Object, e As EventArgs(Of Date, SettingsDataSet))
        Try
            ' Settings from the service are applied only when present and holding at least one
            ' row, so an empty update leaves the current settings in place.
            If Not e.Value2 Is Nothing AndAlso e.Value2.Settings.Rows.Count > 0 Then
                Vars.Inst.Settings = e.Value2
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "SettingsChanged")
        End Try
    End Sub

    Private Sub LicenseChangedInService(sender As Object, e As EventArgs(Of Date))
        Try
            ' The license is read again with ApplicationHelper.Check(True) before RefreshUI is
            ' sent.
            Vars.Inst.License = ApplicationHelper.Check(True)
            MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.RefreshUI))
        Catch ex As Exception
            LogHelper.Log(ex, "LicenseChanged")
        End Try
    End Sub

    Private Sub AvailableVersionChanged(sender As Object, e As EventArgs(Of Date, String, String))
        ' Value2 is formatted into the NewVersion text, and Value3 is passed as the
        ' VersionMessage's second argument.
        Dim Version As New VersionMessage(String.Format([Shared].My.Resources.General.NewVersion, e.Value2), e.Value3)
        MsgSender.SendMessage(Version)
    End Sub

    Private Sub JobListUpdated(sender As Object, e As EventArgs(Of Date, JobListDataSet))
        ' Job and log list updates from the service are passed on unchanged as bus messages.
        Dim JobListMessage As New JobListMessage(e.Value2)
        MsgSender.SendMessage(JobListMessage)
    End Sub

    Private Sub LogListUpdated(sender As Object, e As EventArgs(Of Date, LogDataSet))
        Dim LogListMessage As New LogListMessage(e.Value2)
        MsgSender.SendMessage(LogListMessage)
    End Sub

#End Region

End Class
