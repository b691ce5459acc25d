' Runs the program as a Windows service. StartSub loads settings, logging and the license, then
' starts six worker threads, and each worker consumes its own queue in the ThreadCollections
' singleton. StopSub posts a stop message to each queue and joins the threads in a fixed order.
' Five workers share one cancellation token. The log thread has a separate token that is cancelled
' last, so logging keeps working while the other workers finish. Service lifecycle events
' (starting, started, stopping) are announced to the WCF thread through its queue.
Imports System.ComponentModel
Imports System.Management
Imports System.ServiceProcess
Imports dalreVex.Sync.Couchbase
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Imports System.Threading
Imports dalreVex.Sync.Model.SharedConstants

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class Service
    Inherits ServiceBase

    Private components As IContainer
    ''' <summary>
    ''' Set to "Service" in StartSub and used as the title of log and status entries.
    ''' </summary>
    Private title As String
    ''' <summary>
    ''' Shared by the utility, job, WCF, background and schedule workers; StopSub cancels it first
    ''' so each worker sees the stop request when it wakes.
    ''' </summary>
    Private cancelTokenSource As CancellationTokenSource
    ''' <summary>
    ''' Separate token for the log thread, cancelled only after the other workers are joined so
    ''' their final entries can still be written.
    ''' </summary>
    Private logCancelTokenSource As CancellationTokenSource
    Dim logThread As Thread
    Dim wcfThread As Thread
    Dim jobRunThread As Thread
    Dim jobDataThread As Thread
    Dim utilityThread As Thread
    Dim scheduleThread As Thread
    Dim backgroundThread As Thread
    ''' <summary>
    ''' StopSub can join up to six threads, so a stop can wait at most about 6 × 30 = 180 seconds in
    ''' joins.
    ''' </summary>
    Private Shared ReadOnly StopWait As TimeSpan = TimeSpan.FromSeconds(30)
    Public Sub New()
        MyBase.New()
        Call InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                Call components.Dispose()
            End If
        Finally
            Call MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' The main entry point for the process
    ''' </summary>
    ''' <remarks>To call - net start "Sync And Save Service"</remarks>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    <MTAThread()>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Shared Sub Main()
        ' Run blocks until the service stops; the service control manager calls OnStart and OnStop
        ' on this instance.
        ServiceBase.Run(New ServiceBase() {New Service()})
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        ServiceName = "Sync And Save Service"
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Entry point for the service
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Protected Overrides Sub OnStart(ByVal args As String())
        ' Startup failures are caught inside StartSub, which sets the exit code and stops the
        ' service itself.
        Call StartSub(args)
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Entry point for the service
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Protected Overrides Sub OnPause()
        ' A logging failure is swallowed so the base pause still runs; OnContinue follows the same
        ' pattern.
        Try
            Call Log.Instance.Log("Pause", title, Nothing, TraceEventType.Information, False)
        Catch ex As Exception
        End Try
        MyBase.OnPause()
    End Sub

    Protected Overrides Sub OnContinue()
        Try
            Call Log.Instance.Log("Continue", title, Nothing, TraceEventType.Information, False)
        Catch ex As Exception
        End Try
        MyBase.OnContinue()
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Entry point for the service
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Protected Overrides Sub OnStop()
        Call StopSub()
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Starts the Service
    ''' </summary>
    ''' <param name="args">A extra parameters passed to the service at startup</param>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Public Sub StartSub(args As String())
        Try
            Dim t = Environment.GetCommandLineArgs()
            'COMMENT: Get the application/service name
            title = "Service"
            ' Queued before the WCF thread exists; the blocking collection holds it until that
            ' thread starts consuming.
            ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.ServiceStarting})

            'COMMENT: Fix the upgrade problem where the upgrade fails when upgrading from a version in which the user settings were not working
            If My.Settings.UpgradeRequired Then
                ' Upgrade pulls settings over from a previously installed version; saving the flag
                ' as False makes later starts skip this step.
                My.Settings.Upgrade()
                My.Settings.UpgradeRequired = False
                My.Settings.Save()
            End If
            cancelTokenSource = New CancellationTokenSource
            logCancelTokenSource = New CancellationTokenSource
            ' Or adds TLS 1.1 and 1.2 to the protocols already enabled instead of replacing them.
            Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls11 Or System.Net.SecurityProtocolType.Tls12

            'COMMENT: Get the service name and set the title for logging
            Vars.Inst.ServiceName = GetServiceName()
            Vars.Inst.InstanceType = InstanceType.Service
            ' Logging uses the name found through WMI, so log output follows the name under which
            ' the service is actually installed.
            Log.Instance.InitializeLog(Vars.Inst.ServiceName, True)

            'COMMENT: Load the settings database
            Vars.Inst.Settings = FileHelper.GetSettingsDataSet()
            'COMMENT: Set Debug
            Log.Instance.SetDebug(Vars.Inst.Debug)

            'COMMENT: Check our license
            Vars.Inst.License = ApplicationHelper.Check(True)

            ' The log thread is started first, on its own token and with the invariant culture.
            Dim logThreadClass As New LogThread(logCancelTokenSource.Token)
            logThread = New Thread(AddressOf logThreadClass.Start)
            logThread.Name = "LogThread"
            logThread.CurrentUICulture = Globalization.CultureInfo.InvariantCulture
            logThread.Start()

            Dim utilityClass As New UtilityThread(cancelTokenSource.Token)
            utilityThread = New Thread(AddressOf utilityClass.Start)
            utilityThread.Name = "UtilityThread"
            ' The other workers use the configured language culture; an invalid Language value
            ' throws here and is handled by the Catch below.
            utilityThread.CurrentUICulture = New Globalization.CultureInfo(Vars.Inst.Vals.Language)
            utilityThread.Start()

            Dim jobClass As New JobRunThread(cancelTokenSource.Token)
            jobRunThread = New Thread(AddressOf jobClass.Start)
            jobRunThread.Name = "JobThread"
            jobRunThread.CurrentUICulture = New Globalization.CultureInfo(Vars.Inst.Vals.Language)
            jobRunThread.Start()

            Dim wcfClass As New WcfThread(cancelTokenSource.Token)
            wcfThread = New Thread(AddressOf wcfClass.Start)
            wcfThread.Name = "WcfThread"
            wcfThread.CurrentUICulture = New Globalization.CultureInfo(Vars.Inst.Vals.Language)
            wcfThread.Start()

            Dim backgroundClass As New BackgroundThread(cancelTokenSource.Token)
            backgroundThread = New Thread(AddressOf backgroundClass.Start)
            backgroundThread.Name = "BackgroundThread"
            backgroundThread.CurrentUICulture = New Globalization.CultureInfo(Vars.Inst.Vals.Language)
            backgroundThread.Start()

            Dim scheduleClass As New ScheduleThread(cancelTokenSource.Token)
            scheduleThread = New Thread(AddressOf scheduleClass.Start)
            scheduleThread.Name = "ScheduleThread"
            scheduleThread.CurrentUICulture = New Globalization.CultureInfo(Vars.Inst.Vals.Language)
            scheduleThread.Start()

            ' Posted only after all six threads have been started.
            ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.ServiceStarted})
            'COMMENT: Start the job scheduler
            If Vars.Inst.Vals.RunTimer Then ThreadCollections.AddScheduleMessage(ScheduleQueueMessage.Type.StartJobSchedule)
        Catch ex As Exception
            ' Any startup failure is logged, exit code 1064 is set, and Stop runs OnStop and
            ' therefore StopSub for whatever threads were already started.
            Log.Instance.Log(ex, title, Nothing)
            '1064 "An exception occurred in the service when handling the control request"
            ExitCode = 1064
            Me.Stop()
        End Try
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Stops the service. 
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Public Sub StopSub()
        'COMMENT: Stop the job scheduler
        Try
            Call Log.Instance.Log("Stopping service...", title, Nothing, TraceEventType.Information, False)

            ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.ServiceStopping})
            ThreadCollections.AddStatus(My.Resources.StatusStopService, title)
            ' Cancelling before posting the stop messages means each worker finds the token
            ' already set when that message wakes it.
            Call cancelTokenSource.Cancel()
            Vars.Inst.EndJobs = True
            ' Each flag records whether its stop message was posted; a worker whose message failed
            ' is not joined.
            Dim stopJobQueue As Boolean = True
            Dim stopBackground As Boolean = True
            Dim stopScheduler As Boolean = True
            Dim stopUtility As Boolean = True
            Dim stopWcf As Boolean = True
            Dim stopLog As Boolean = True
            Try
                ' The job thread is asked to stop through the job repository as a StopJobs command
                ' with a new Guid and an empty argument.
                JobRepository.Instance.AddJobToRunQueue(New JobQueueMessage(System.Guid.NewGuid, JobSourceType.SystemOther, JobCommandType.StopJobs, ""))
            Catch ex As Exception
                stopJobQueue = False
                Log.Instance.Log(ex, "StopJob", Nothing)
            End Try
            Try
                ' Added directly rather than through AddBackgroundMessage, so it is queued even
                ' when a background message is already waiting.
                ThreadCollections.Instance.BackgroundQueue.TryAdd(New BackgroundQueueMessage)
            Catch ex As Exception
                stopBackground = False
                Log.Instance.Log(ex, "StopBackground", Nothing)
            End Try
            Try
                ThreadCollections.AddScheduleMessage(ScheduleQueueMessage.Type.StopJobSchedule)
            Catch ex As Exception
                stopScheduler = False
                Log.Instance.Log(ex, "StopSchedule", Nothing)
            End Try
            Try
                ' The empty message only wakes the utility loop; because the token is already
                ' cancelled, the loop calls StopThread instead of processing it.
                ThreadCollections.AddUtilityMessage(New UtilityQueueMessage)
            Catch ex As Exception
                stopUtility = False
                Log.Instance.Log(ex, "StopUtility", Nothing)
            End Try
            Try
                ' Whether the WCF thread is joined depends on this status post succeeding.
                ThreadCollections.AddStatus(My.Resources.StatusStopService, title)
            Catch ex As Exception
                stopWcf = False
                Log.Instance.Log(ex, "StopWcf", Nothing)
            End Try

            ' Each Join waits at most StopWait, so a worker that does not finish cannot hang the
            ' stop. WCF is joined after the other workers, so status messages they post while
            ' finishing can still be read.
            If stopScheduler AndAlso scheduleThread IsNot Nothing AndAlso scheduleThread.IsAlive Then
                Call scheduleThread.Join(StopWait)
            End If

            If stopUtility AndAlso utilityThread IsNot Nothing AndAlso utilityThread.IsAlive Then
                Call utilityThread.Join(StopWait)
            End If

            If stopJobQueue AndAlso jobRunThread IsNot Nothing AndAlso jobRunThread.IsAlive Then
                Call jobRunThread.Join(StopWait)
            End If

            If stopBackground AndAlso backgroundThread IsNot Nothing AndAlso backgroundThread.IsAlive Then
                Call backgroundThread.Join(StopWait)
            End If

            If stopWcf AndAlso wcfThread IsNot Nothing AndAlso wcfThread.IsAlive Then
                Call wcfThread.Join(StopWait)
            End If

            Call logCancelTokenSource.Cancel()
            Try
                ' The final Stopped entry is written after the log token is cancelled; if writing
                ' it throws, the log thread is not joined.
                Call LogHelper.Log(My.Resources.StatusStopped, title, Nothing, TraceEventType.Information)
            Catch ex As Exception
                stopLog = False
                Log.Instance.Log(ex, "StopLog", Nothing)
            End Try
            If stopLog AndAlso logThread IsNot Nothing AndAlso logThread.IsAlive Then
                Call logThread.Join(StopWait)
            End If

        Catch ex As Exception
            Log.Instance.Log(ex, title, Nothing)
        Finally
            ' Flush runs in Finally so buffered log entries are written even when stopping threw.
            Log.Instance.Flush()
        End Try
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Gets the service name for use in the service
    ''' </summary>
    ''' <returns></returns>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Private Function GetServiceName() As String
        Try
            'Get Current Process Id
            Dim pid As Integer = Process.GetCurrentProcess().Id
            ' For example, process id 4312 gives "SELECT * FROM Win32_Service where ProcessId =
            ' 4312", which matches the service hosted in this process.
            Dim Query As String = "SELECT * FROM Win32_Service where ProcessId = " & pid

            Dim search As New ManagementObjectSearcher(Query)

            ' The first matching service's name is returned; if nothing matches or WMI throws, the
            ' default name below is used.
            For Each mo As ManagementObject In search.Get
                'Return Service name
                Return mo.Item("Name").ToString
            Next
        Catch ex As Exception
        End Try

        ' Same name as the one set in InitializeComponent.
        Return "Sync And Save Service"
    End Function
End Class
