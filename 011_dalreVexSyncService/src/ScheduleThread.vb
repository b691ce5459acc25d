' Runs the service's scheduling through three parts: a queue loop that starts or stops the job
' timer on request, a minute timer that posts utility and background-download work at set times,
' and a folder watcher that queues jobs named by dropped files. Start sets the utility times,
' starts the utility timer and the watcher, then blocks consuming the schedule queue. Timer and
' watcher callbacks run on other threads alongside that loop. On cancellation, StopThread stops
' both timers and the watcher and completes the queue so the loop ends.
Imports System.Threading
Imports System.Timers
Imports dalreVex.Sync.Shared

Public Class ScheduleThread
    ''' <summary>
    ''' Shared, so every instance reads the token given to the most recently constructed one.
    ''' </summary>
    Private Shared token As CancellationToken

    Private title As String

    'Jobs
    Private jobTimer As Timers.Timer

    'Utility
    Private utilityTimer As Timers.Timer
    Private checkNetworkTime As DateTime
    Private checkUpdatesTime As DateTime
    Private cleanLogTime As DateTime
    Private compactDatabaseTime As DateTime
    Private backgroundDownloadTime As DateTime

    'File monitor
    Private jobWatcher As IO.FileSystemWatcher

#Region "New"
    Public Sub New(ByVal CancelToken As CancellationToken)
        title = "ScheduleThread"

        token = CancelToken
    End Sub

#End Region

#Region "Main Loop"

    Public Sub Start()
        Try
            ThreadCollections.AddStatus(My.Resources.StatusStartScheduleThread, title)

            'Setup values.
            checkNetworkTime = New Date(Now.Ticks + TimeSpan.TicksPerMinute)
            ' Startup offsets stagger the first runs, for example when started at 09:58:30 the
            ' network check matches at 09:59, updates at 10:01, background download at minute 03
            ' and log cleanup at 10:08, then again at that hour and minute each day.
            checkUpdatesTime = New Date(Now.Ticks + TimeSpan.TicksPerMinute * 3)
            backgroundDownloadTime = New Date(Now.Ticks + TimeSpan.TicksPerMinute * 5)
            cleanLogTime = New Date(Now.Ticks + TimeSpan.TicksPerMinute * 10)
            ' Compaction uses the fixed time 12:12 whatever the startup time.
            compactDatabaseTime = New Date(Now.Year, Now.Month, Now.Day, 12, 12, 0)

            ' Started before the loop because Start blocks on the queue from here on.
            StartUtilityTimer()
            StartJobWatcher()

            For Each queueMessage As ScheduleQueueMessage In ThreadCollections.Instance.ScheduleQueue.GetConsumingEnumerable
                ' After StopThread completes adding, messages still queued are drained without
                ' being processed, and the loop ends once the queue is empty.
                If Not ThreadCollections.Instance.ScheduleQueue.IsAddingCompleted Then
                    'Check if canceling.
                    If token.IsCancellationRequested Then
                        ' Cancellation is only noticed when a message arrives here or when the job
                        ' timer fires.
                        StopThread()
                    Else
                        Try
                            ProcessMessage(queueMessage)
                        Catch ex As Exception
                            ThreadCollections.AddException(ex, "ScheduleThread")
                        End Try
                    End If
                End If
            Next
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub

    Private Sub StopThread()
        ThreadCollections.AddStatus(My.Resources.StatusStopSchedule, title)
        StopJobTimer()
        StopUtilityTimer()
        StopJobWatcher()

        ' Completing the queue is what ends the consuming loop in Start. The timers and watcher
        ' are stopped first and their handlers removed.
        ThreadCollections.Instance.ScheduleQueue.CompleteAdding()
    End Sub

#End Region

#Region "Job Timer"

    ''' <summary>
    ''' A start request applies only when running as the service with RunTimer set. It runs due jobs
    ''' at once and then every minute through the job timer. A stop request needs only the service
    ''' process type.
    ''' </summary>
    Private Sub ProcessMessage(ByVal Msg As ScheduleQueueMessage)
        Select Case Msg.MessageType
            Case ScheduleQueueMessage.Type.StartJobSchedule
                If Vars.Inst.Vals.BackgroundProcessType = Model.SharedConstants.ProcessType.Service AndAlso Vars.Inst.Vals.RunTimer Then
                    LogHelper.Log("Starting job scheduler", title)
                    StartJobTimer()
                    JobRepository.Instance.RunAndScheduleJobs()
                End If
            Case ScheduleQueueMessage.Type.StopJobSchedule
                If Vars.Inst.Vals.BackgroundProcessType = Model.SharedConstants.ProcessType.Service Then
                    LogHelper.Log("Stopping job scheduler", title)
                    StopJobTimer()
                    JobRepository.Instance.StopScheduledJobs()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Runs on a timer thread each minute. When cancellation has been requested, it also stops the
    ''' whole thread.
    ''' </summary>
    Private Sub OnJobTimerElapsed(ByVal source As Object, ByVal e As ElapsedEventArgs)
        Try
            'Check if canceling.
            If token.IsCancellationRequested Then
                StopThread()
            Else
                JobRepository.Instance.RunAndScheduleJobs()
            End If
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub


#End Region

#Region "Timer"

    Private Sub OnUtilityTimerElapsed(ByVal source As Object, ByVal e As ElapsedEventArgs)
        Try
            ScheduleAndRunUtility()
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, "UtilityTimerElapsed")
        End Try
    End Sub

    Private Sub OnJobWatcherCreated(sender As Object, e As IO.FileSystemEventArgs)
        Try
            If Vars.Inst.Vals.BackgroundProcessType = Model.SharedConstants.ProcessType.Service Then
                ' The file name without its extension, upper-cased, names the job: either its GUID
                ' or its job name compared case-insensitively. For example, "nightly.txt" becomes
                ' NIGHTLY and matches the first job named Nightly.
                Dim jobNameFromFile As String = IO.Path.GetFileNameWithoutExtension(e.Name).ToUpper
                Dim jobid As Guid
                Dim foundJob As Boolean = False

                If [Guid].TryParse(jobNameFromFile, jobid) Then
                    If JobRepository.Instance.Jobs.Job.FindByJobID(jobid) IsNot Nothing Then foundJob = True
                Else
                    For Each tempJob As Model.JobDataSet.JobRow In JobRepository.Instance.Jobs.Job.Rows
                        If tempJob.JobName.ToUpper = jobNameFromFile Then
                            jobid = tempJob.JobID
                            foundJob = True
                            Exit For
                        End If
                    Next
                End If

                If foundJob Then
                    LogHelper.Log("Run from folder monitor.", title, jobid)
                    JobRepository.Instance.AddJobToRunQueue(New JobQueueMessage(jobid, Model.SharedConstants.JobSourceType.FolderMonitor, Model.SharedConstants.JobCommandType.None))
                Else
                    LogHelper.Log("Job '" & jobNameFromFile & "' not found in list of jobs.", title)
                End If

                ' The trigger file is deleted whether or not a job matched.
                LogHelper.Log("Deleting " & e.FullPath, title, jobid)
                ' Makes up to eleven attempts 500 ms apart, retrying only on IOException, such as
                ' a file still held open by its writer. If every attempt fails, the file stays.
                For i = 0 To 10
                    Try
                        IO.File.Delete(e.FullPath)
                        Exit For
                    Catch ex As System.IO.IOException
                        Threading.Thread.Sleep(500)
                    End Try
                Next
            End If
        Catch ex As Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub

#End Region

#Region "Utility"

    ''' <summary>
    ''' Called on each utility tick. Each task is posted when the current hour and minute equal its
    ''' stored time, so a tick landing in that minute triggers it. Network, update, log and
    ''' compaction tasks go to the utility queue, and the download goes to the background queue.
    ''' </summary>
    Private Sub ScheduleAndRunUtility()
        'Check Network Time
        If Now.Hour = checkNetworkTime.Hour And Now.Minute = checkNetworkTime.Minute Then
            LogHelper.Log("Running network time check", title)
            Dim msg As New UtilityQueueMessage
            msg.MessageSource = UtilityQueueMessage.Source.Scheduler
            msg.MessageType = UtilityQueueMessage.Type.CheckNetworkTime
            ThreadCollections.AddUtilityMessage(msg)
        End If


        'Check For Updates
        If Now.Hour = checkUpdatesTime.Hour And Now.Minute = checkUpdatesTime.Minute Then
            LogHelper.Log("Running updates check", title)
            Dim msg As New UtilityQueueMessage
            msg.MessageSource = UtilityQueueMessage.Source.Scheduler
            msg.MessageType = UtilityQueueMessage.Type.CheckForUpdates
            ThreadCollections.AddUtilityMessage(msg)
        End If

        ' Background Download
        If Now.Minute = backgroundDownloadTime.Minute Then
            ' Only the minute is compared, so the download is posted in that minute of every hour.
            LogHelper.Log("Beginning background download", title)
            Dim msg As New BackgroundQueueMessage
            msg.StartTime = Date.Now
            ThreadCollections.AddBackgroundMessage(msg)
        End If

        'Clean Up Log
        If Now.Hour = cleanLogTime.Hour And Now.Minute = cleanLogTime.Minute Then
            LogHelper.Log("Running log cleanup", title)
            Dim msg As New UtilityQueueMessage
            msg.MessageSource = UtilityQueueMessage.Source.Scheduler
            msg.MessageType = UtilityQueueMessage.Type.CleanUpLog
            ThreadCollections.AddUtilityMessage(msg)
        End If

        'Compact Database
        If Now.Hour = compactDatabaseTime.Hour And Now.Minute = compactDatabaseTime.Minute Then
            LogHelper.Log("Running database compaction", title)
            Dim msg As New UtilityQueueMessage
            msg.MessageSource = UtilityQueueMessage.Source.Scheduler
            msg.MessageType = UtilityQueueMessage.Type.CompactDatabase
            ThreadCollections.AddUtilityMessage(msg)
        End If
    End Sub

    ''' <summary>
    ''' The timer is created and its handler attached only once; repeated starts just restart it.
    ''' 60000 ms gives one check per minute.
    ''' </summary>
    Private Sub StartJobTimer()
        Try
            If jobTimer Is Nothing Then
                jobTimer = New Timers.Timer(60000)
                AddHandler jobTimer.Elapsed, AddressOf OnJobTimerElapsed
            End If
            jobTimer.Start()
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub

    ''' <summary>
    ''' Removing the handler and clearing the field means the next StartJobTimer builds a fresh
    ''' timer with a single handler.
    ''' </summary>
    Private Sub StopJobTimer()
        Try
            If jobTimer IsNot Nothing Then
                jobTimer.Stop()
                RemoveHandler jobTimer.Elapsed, AddressOf OnJobTimerElapsed
                jobTimer = Nothing
            End If
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub

    ''' <summary>
    ''' Same lazy pattern as the job timer at 60000 ms, which lets each stored hour and minute match
    ''' on a tick.
    ''' </summary>
    Private Sub StartUtilityTimer()
        Try
            If utilityTimer Is Nothing Then
                utilityTimer = New Timers.Timer(60000)
                AddHandler utilityTimer.Elapsed, AddressOf OnUtilityTimerElapsed
            End If
            utilityTimer.Start()
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub

    Private Sub StopUtilityTimer()
        Try
            If utilityTimer IsNot Nothing Then
                utilityTimer.Stop()
                RemoveHandler utilityTimer.Elapsed, AddressOf OnUtilityTimerElapsed
                utilityTimer = Nothing
            End If
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub

    Private Sub StartJobWatcher()
        'Start Watcher
        Try
            ' Watching is skipped when no monitor folder is configured or the folder does not
            ' exist. That leaves jobWatcher unset, so StopJobWatcher has nothing to do.
            If Vars.Inst.Vals.JobMonitorFolder <> "" AndAlso IO.Directory.Exists(Vars.Inst.Vals.JobMonitorFolder) Then
                LogHelper.Log("Start watching " & Vars.Inst.Vals.JobMonitorFolder, title)
                jobWatcher = New IO.FileSystemWatcher(Vars.Inst.Vals.JobMonitorFolder)
                jobWatcher.Filter = ""
                AddHandler jobWatcher.Created, AddressOf OnJobWatcherCreated
                jobWatcher.EnableRaisingEvents = True
            End If
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub

    Private Sub StopJobWatcher()
        Try
            If jobWatcher IsNot Nothing Then
                LogHelper.Log("Stop job watcher.", title)
                RemoveHandler jobWatcher.Created, AddressOf OnJobWatcherCreated
                jobWatcher.Dispose()
            End If
        Catch ex As System.Exception
            ThreadCollections.AddException(ex, title)
        End Try
    End Sub


#End Region

End Class
