' Process-wide singleton that holds the job dataset read from file, together with cancellation
' sources keyed by job ID. Those sources also record which jobs are queued or running. The
' scheduler calls RunAndScheduleJobs, AddJobToRunQueue registers a token and queues the job, and
' JobRunThread calls CompleteJob when a run finishes, which frees the ID. Every file read or write
' is wrapped in the same named system lock. Several methods reload the file into the JobDataSet
' field, so Jobs returns whichever instance was loaded last.
Imports System.Collections.Concurrent
Imports System.Threading
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Public Class JobRepository
#Region " Properties "
    ''' <summary>
    ''' A job ID is present from AddJobToRunQueue until CompleteJob or CancelJob removes it.
    ''' ScheduleJobs and AddJobToRunQueue treat its presence as "already queued or running".
    ''' </summary>
    Private JobCancellationDictionary As New ConcurrentDictionary(Of Guid, CancellationTokenSource)
    ''' <summary>
    ''' Replaced on each reload by GetJobsToRunBackground, SaveJobsBackground and ScheduleJobs, so
    ''' rows taken earlier may belong to a discarded instance.
    ''' </summary>
    Private JobDataSet As JobDataSet
    Private Title As String = "JobRepository"
#End Region 'Properties
#Region " Singleton "
    ' Singleton pattern

    Private Shared ReadOnly _instance As New Lazy(Of JobRepository)(Function() New JobRepository, Threading.LazyThreadSafetyMode.ExecutionAndPublication)

    ''' <summary>
    ''' ExecutionAndPublication makes the constructor, and with it the first file load, run once
    ''' even when threads reach Instance at the same time.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As JobRepository
        Get
            Return _instance.Value
        End Get
    End Property

    ''' <summary>
    ''' Returns the current reference. A caller that keeps it across a reload still holds the old
    ''' dataset.
    ''' </summary>
    Public ReadOnly Property Jobs() As JobDataSet
        Get
            Return JobDataSet
        End Get
    End Property

    Private Sub New()
        LoadJobDataSet()
    End Sub
#End Region 'Singleton
#Region " Subs "
    Private Sub LoadJobDataSet()
        ' Uses the same named lock as the other file accesses here, so this read does not
        ' interleave with a write.
        Using Jobs As New SystemLock("Global\SyncAndSave_Job", 1000)
            JobDataSet = FileHelper.GetJobDataSet(Nothing, 1)
        End Using
    End Sub
    Private Sub Save()
        Using Jobs As New SystemLock("Global\SyncAndSave_Job", 1000)
            FileHelper.SaveJobDataSet(Nothing, JobDataSet)
        End Using
    End Sub
    ''' <summary>
    ''' Converts the contract to a job message, hands it to JobHelper against the in-memory dataset,
    ''' then tells WCF listeners that the job list changed.
    ''' </summary>
    Public Sub SaveJobContract(ByVal Msg As JobContract)
        JobHelper.SaveJob(JobHelper.GetMessageFromContract(Msg), JobDataSet)
        ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.JobListUpdated})
    End Sub
    Public Sub DeleteJob(ByVal JobID As Guid)
        JobHelper.DeleteJob(JobID, JobDataSet)
        ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.JobListUpdated})
    End Sub
    ''' <summary>
    ''' Due jobs are collected from the dataset before ScheduleJobs reloads it and rewrites the next
    ''' run dates, so the check sees the rows as they were before scheduling. Due jobs are queued
    ''' whether or not the schedule changed.
    ''' </summary>
    Public Function RunAndScheduleJobs() As Boolean
        Dim Changes As Boolean = False

        'get the jobs to run before scheduling
        Dim CurrentTime As Date = Now
        Dim JobsToRun As List(Of Guid) = GetJobsToRun(CurrentTime)

        ' The file is written and listeners are notified only when at least one next run date
        ' changed.
        Changes = ScheduleJobs(CurrentTime)

        If Changes Then
            Save()
            ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.JobListUpdated})
        End If

        If JobsToRun IsNot Nothing Then
            For Each JobID As Guid In JobsToRun
                ' Source Scheduler with command None makes JobRunThread load the job by ID and
                ' treat it as a Run.
                AddJobToRunQueue(New JobQueueMessage(JobID, SharedConstants.JobSourceType.Scheduler, SharedConstants.JobCommandType.None, ""))
            Next
        End If
        Return Changes
    End Function
    Private Function GetJobsToRun(ByVal CurrentTime As Date) As List(Of Guid)
        Dim JobsToRun As New List(Of Guid)
        Try
            'get the jobs to run
            If Vars.Inst.Debug Then
                LogHelper.Log("Calculate schedule", "GetJobsToRun", Nothing, TraceEventType.Information)
            End If

            ' Reads the in-memory dataset without reloading, unlike the other scans here.
            For Each Job As JobDataSet.JobRow In JobDataSet.Job
                If Job.RowState <> DataRowState.Deleted AndAlso
                     Not Job.IsScheduleNull AndAlso
                     Job.Schedule = True Then

                    Dim Timer As New TimerTask(Job)
                    If Timer.ShouldRunNow(CurrentTime) Then
                        ' Guards against a job ID that appears on more than one row being queued
                        ' twice.
                        If Not JobsToRun.Contains(Job.JobID) Then
                            JobsToRun.Add(Job.JobID)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            LogHelper.Log(ex, "GetJobsToRun", Nothing)
        End Try

        Return JobsToRun
    End Function
    ''' <summary>
    ''' Reloads the file, then selects download jobs that meet all of these: edited submissions are
    ''' not fetched, archiving is on (null counts as on), the job ran within the last month or never
    ''' ran, the background flag is true, and the account is licensed. For example, a job last run
    ''' two months ago is left out.
    ''' </summary>
    Public Function GetJobsToRunBackground() As List(Of Guid)
        Dim JobsToRun As New List(Of Guid)
        Try
            'get the jobs to run
            Dim CurrentTime As Date = DateTime.Now
            ' AddMonths clamps to the end of the month, so on March 31 the cutoff is the last day
            ' of February.
            Dim MonthAgo As Date = CurrentTime.AddMonths(-1)

            Using Jobs As New SystemLock("Global\SyncAndSave_Job", 1000)
                JobDataSet = FileHelper.GetJobDataSet(Nothing, 1)
            End Using

            For Each Row As JobDataSet.JobRow In JobDataSet.Job.Rows
                If Row.JobType = SharedConstants.JobType.Download AndAlso
                    (Row.IsGetEditedSubmissionsNull OrElse Not Row.GetEditedSubmissions) AndAlso
                    (Row.IsArchiveSubmissionsNull OrElse Row.ArchiveSubmissions) AndAlso
                    (Row.IsLastRunDateNull OrElse Row.LastRunDate >= MonthAgo) AndAlso
                    Not Row.IsDownloadBackgroundNull AndAlso
                    Row.DownloadBackground Then
                    Dim Licensed As Boolean = False
                    ' A job counts as licensed when its account name matches the name of any
                    ' licensed account.
                    For Each Account As AccountsDataSet.AccountRow In Vars.Inst.License.Accounts.Account.Rows
                        If Row.AccountName = Account.AccountName Then
                            Licensed = True
                            Exit For
                        End If
                    Next
                    If Licensed Then
                        JobsToRun.Add(Row.JobID)
                    End If
                End If
            Next
        Catch ex As Exception
            LogHelper.Log(ex, "GetJobsToRunBackground", Nothing)
        End Try
        Return JobsToRun
    End Function
    ''' <summary>
    ''' Builds a background copy of the job in BackgroundJobs, with byte counters set to zero and
    ''' archiving forced on, so SaveJobsBackground adds only this run's totals. It reads from Jobs,
    ''' which in the BackgroundThread flow is the dataset GetJobsToRunBackground just reloaded.
    ''' Returns Nothing when the ID is not found.
    ''' </summary>
    Public Function GetJobForBackground(ByVal JobID As Guid, ByRef BackgroundJobs As JobDataSet) As JobDataSet.JobRow
        Dim BackgroundRow As JobDataSet.JobRow
        Dim JobRow As JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
        If JobRow IsNot Nothing Then
            Dim Row As JobDataSet.JobRow = BackgroundJobs.Job.NewJobRow
            Row.JobID = JobRow.JobID
            Row.UserName = JobRow.UserName
            Row.Password = JobRow.Password
            Row.JobName = JobRow.JobName
            Row.DetailProcessType = JobRow.DetailProcessType
            Row.ConvertGridToTable = JobRow.ConvertGridToTable
            Row.ExpandSingleRepeats = JobRow.ExpandSingleRepeats
            Row.ArchiveSubmissions = True
            Row.TextBytes = 0
            Row.AttachmentBytes = 0
            ' The begin date is the later of BeginDateBackground and BeginDate. A null or default
            ' background date falls back to BeginDate. For example, with BeginDate on Jan 1 and
            ' BeginDateBackground on Mar 5, the run starts Mar 5.
            If JobRow.IsBeginDateBackgroundNull Then
                Row.BeginDate = JobRow.BeginDate
            Else
                If JobRow.BeginDateBackground = Nothing Then
                    Row.BeginDate = JobRow.BeginDate
                Else
                    If JobRow.BeginDateBackground > JobRow.BeginDate Then
                        Row.BeginDate = JobRow.BeginDateBackground
                    Else
                        Row.BeginDate = JobRow.BeginDate
                    End If
                End If
            End If
            ' SaveJobsBackground stores this end as the job's next BeginDateBackground, so the
            ' next pass picks up where this one stopped.
            Row.EndDate = SharedRequest.GetApplicationTime(0)


            BackgroundJobs.Job.Rows.Add(Row)

            BackgroundRow = Row
        Else
            BackgroundRow = Nothing
        End If

        Return BackgroundRow
    End Function
    ''' <summary>
    ''' Reloads the file under the lock before merging, so changes written since the last load are
    ''' kept, and then saves within the same lock.
    ''' </summary>
    Public Sub SaveJobsBackground(ByVal BackgroundJobs As JobDataSet)
        Try
            Using Jobs As New SystemLock("Global\SyncAndSave_Job", 1000)
                JobDataSet = FileHelper.GetJobDataSet(Nothing, 1)
                For Each Row As JobDataSet.JobRow In BackgroundJobs.Job.Rows
                    Dim JobRow As JobDataSet.JobRow = JobDataSet.Job.FindByJobID(Row.JobID)
                    ' Jobs removed from the file since the run was prepared are skipped.
                    If JobRow IsNot Nothing Then
                        ' A null counter takes the run's value; otherwise the run's value is
                        ' added, so 500 stored plus 120 from this run gives 620.
                        If JobRow.IsTextBytesNull Then
                            JobRow.TextBytes = Row.TextBytes
                        Else
                            JobRow.TextBytes += Row.TextBytes
                        End If

                        If JobRow.IsAttachmentBytesNull Then
                            JobRow.AttachmentBytes = Row.AttachmentBytes
                        Else
                            JobRow.AttachmentBytes += Row.AttachmentBytes
                        End If

                        JobRow.BeginDateBackground = Row.EndDate
                    End If
                Next
                FileHelper.SaveJobDataSet(Nothing, JobDataSet)
            End Using
        Catch ex As Exception
            LogHelper.Log(ex, "SaveJobBackground", Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the file and sets the next run date of each job that is not queued or running. It
    ''' returns True when any date changed. The write happens later in RunAndScheduleJobs through
    ''' Save, under a separate lock acquisition.
    ''' </summary>
    Private Function ScheduleJobs(ByVal CurrentTime As Date) As Boolean
        Dim Changes As Boolean = False
        Try
            'set the scheduled next date for the jobs
            Using Jobs As New SystemLock("Global\SyncAndSave_Job", 1000)
                JobDataSet = FileHelper.GetJobDataSet(Nothing, 1)

                For Each Job As JobDataSet.JobRow In JobDataSet.Job
                    If Job.RowState <> DataRowState.Deleted AndAlso
                          (Not JobCancellationDictionary.ContainsKey(Job.JobID)) Then

                        If JobHelper.SetNextRunDate(Job, CurrentTime) Then
                            Changes = True
                        End If

                    End If
                Next
            End Using
        Catch ex As Exception
            LogHelper.Log(ex, "ScheduleJobs", Nothing)
        End Try

        Return Changes
    End Function
    ''' <summary>
    ''' The token is put on the message before it is queued, so the consumer always sees it. A job
    ''' already in the dictionary is logged and not queued again.
    ''' </summary>
    Public Sub AddJobToRunQueue(ByVal Msg As JobQueueMessage)
        If Not JobCancellationDictionary.ContainsKey(Msg.JobID) Then
            Try
                'add the token to the dictionary
                Dim JobCancelSource As New CancellationTokenSource
                Msg.CancelToken = JobCancelSource.Token
                JobCancellationDictionary.TryAdd(Msg.JobID, JobCancelSource)
                ' Once adding has been completed on the queue, TryAdd throws, and the catch below
                ' reports it.
                ThreadCollections.Instance.JobRunQueue.TryAdd(Msg)
            Catch ex As Exception
                'something is wrong with the job. lets stop now.
                ThreadCollections.AddException(ex, Title, Msg.JobID, Msg.SessionId)
            End Try

        Else
            LogHelper.Log("Job " & Msg.JobID.ToString & " is already running or scheduled to run.", "RunJob", Msg.JobID, TraceEventType.Information)
        End If
    End Sub
    ''' <summary>
    ''' Takes every queued message. Scheduler messages are cancelled and dropped, while the others
    ''' are put back afterwards in the order they were taken. It then clears each row's next run
    ''' date and saves and notifies only if a row changed.
    ''' </summary>
    Public Function StopScheduledJobs() As Boolean
        'dump the jobs to run
        Dim Changes As Boolean = False

        Dim JobMessages As New List(Of JobQueueMessage)
        Dim Success As Boolean = True
        Do While Success
            Dim Msg As JobQueueMessage
            Success = ThreadCollections.Instance.JobRunQueue.TryTake(Msg)
            If Success Then
                If Msg.Source = SharedConstants.JobSourceType.Scheduler Then
                    CancelJob(Msg.JobID)
                Else
                    JobMessages.Add(Msg)
                End If
            End If
        Loop

        'reset the next run date for all jobs
        For Each Row As JobDataSet.JobRow In JobDataSet.Job.Rows
            ' A date already equal to Nothing, meaning DateTime's default value, is not counted as
            ' a change, so a second call with nothing left to clear writes nothing.
            If Not Row.IsNextRunDateNull AndAlso Row.NextRunDate <> Nothing Then
                Changes = True
                Row.NextRunDate = Nothing
            End If
        Next

        If Changes Then
            Save()
            ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.JobListUpdated})
        End If

        For Each JobMsg As JobQueueMessage In JobMessages
            ThreadCollections.Instance.JobRunQueue.TryAdd(JobMsg)
        Next

        Return Changes
    End Function
    ''' <summary>
    ''' Signals the job's token, so JobRunThread skips the message if it has not started and a
    ''' running job can see the cancellation. It then removes the entry so the job can be queued
    ''' again.
    ''' </summary>
    Public Sub CancelJob(ByVal JobID As Guid)
        Try
            If JobCancellationDictionary.ContainsKey(JobID) Then
                'cancel the job
                JobCancellationDictionary(JobID).Cancel()
                Dim CancelSource As CancellationTokenSource = Nothing
                JobCancellationDictionary.TryRemove(JobID, CancelSource)
            End If
        Catch ex As Exception
            LogHelper.Log(ex, Title, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Called from JobRunThread's Finally block, so the ID is freed for the next run even when the
    ''' job fails.
    ''' </summary>
    Public Sub CompleteJob(ByVal Msg As JobQueueMessage)
        Try
            'remove the job
            Dim CancelSource As CancellationTokenSource = Nothing
            JobCancellationDictionary.TryRemove(Msg.JobID, CancelSource)
        Catch ex As Exception
            ThreadCollections.AddException(ex, Title, Msg.JobID, Msg.SessionId)
        End Try
    End Sub
    Public Sub CopyJobParameters(ByVal SourceJob As JobDataSet.JobRow)

    End Sub
#End Region 'Subs
End Class
