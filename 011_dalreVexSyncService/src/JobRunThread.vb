' Runs a consumer loop on JobRunQueue. Each message is turned into a JobMessage, dispatched by
' command and job type to JobRun, and bracketed by JobStarted and JobCompleted notifications to
' WCF listeners. CompleteJob then releases the job ID whatever the outcome. JobRun is created once
' in Start with the repository's Jobs reference at that moment, so a later reload of the
' repository does not reach it. As with BackgroundThread, the token is Shared and is replaced by
' each new instance.
Imports System.Threading
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Public Class JobRunThread
#Region " Properties "
    Private Shared token As CancellationToken
    Private title As String
    Private MsgSender As JobMessageSender
    Private JobRun As JobRun
#End Region 'Properties
    Public Sub New(ByVal CancelToken As CancellationToken)
        token = CancelToken
        title = "JobRunThread"
    End Sub
    Public Sub Start()
        Try
            ThreadCollections.AddStatus(My.Resources.StatusStartJobThread, title, Nothing, "")
            MsgSender = New JobMessageSender
            MsgSender.Title = title
            JobRun = New JobRun(MsgSender, JobRepository.Instance.Jobs)

            ' Blocks while the queue is empty and ends once adding is completed and the queue is
            ' drained.
            For Each Msg As JobQueueMessage In ThreadCollections.Instance.JobRunQueue.GetConsumingEnumerable()
                ' After StopThread completes adding, the remaining messages are taken without
                ' being run.
                If Not ThreadCollections.Instance.JobRunQueue.IsAddingCompleted Then
                    ' Cancellation is checked only when a message arrives.
                    If token.IsCancellationRequested Then
                        'dont run any more jobs
                        StopThread()
                    Else

                        Try
                            ' A message whose token was cancelled, for example by CancelJob, is
                            ' skipped without running.
                            If Not Msg.CancelToken.IsCancellationRequested Then
                                ProcessMessage(Msg)
                            End If
                        Catch ex As Exception
                            ThreadCollections.AddException(ex, title, Nothing, "")
                        End Try

                    End If
                End If
            Next
        Catch ex As Exception
            ThreadCollections.AddException(ex, title, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Marks the queue complete, which ends the loop in Start once the queue is empty.
    ''' JobRepository.AddJobToRunQueue can no longer queue jobs after this.
    ''' </summary>
    Private Sub StopThread()
        ThreadCollections.AddStatus(My.Resources.StatusStopJob, title, Nothing, "")

        ThreadCollections.Instance.JobRunQueue.CompleteAdding()
    End Sub
    ''' <summary>
    ''' Builds the job message in order of preference: the prebuilt JobMessage first, then the
    ''' contract, otherwise a load by ID from the repository's dataset.
    ''' </summary>
    Private Sub ProcessMessage(ByVal Msg As JobQueueMessage)
        Try
            ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.JobStarted, .JobID = Msg.JobID, .SessionId = Msg.SessionId})
            ' The sender is shared by every job on this thread, so its session is reset for each
            ' message.
            MsgSender.SessionId = Msg.SessionId

            Dim JobInfo As JobMessage
            If Msg.JobMessage IsNot Nothing Then
                JobInfo = Msg.JobMessage
            ElseIf Msg.JobContract IsNot Nothing Then
                JobInfo = JobHelper.GetMessageFromContract(Msg.JobContract)
            Else
                Dim JobIDInfo As New JobIDMessage(SharedConstants.JobIDCommandType.None, Msg.JobID, Msg.Source)
                ' A run by ID (Load from the UI, None from the scheduler and folder monitor) is a Run.
                JobInfo = JobHelper.LoadJob(JobIDInfo, JobRepository.Instance.Jobs, If(Msg.Command = SharedConstants.JobCommandType.None OrElse Msg.Command = SharedConstants.JobCommandType.Load, SharedConstants.JobCommandType.Run, Msg.Command))
            End If
            ' Copies the queue token onto the job so a running job can observe CancelJob.
            JobInfo.CancelToken = Msg.CancelToken
            ProcessJob(JobInfo)
            'tell the monitor if the next job should run.
            ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.JobCompleted, .JobID = Msg.JobID, .SessionId = Msg.SessionId})
        Catch ex As Exception
            ' The source is added to the message so errors from scheduler runs and UI runs can be
            ' told apart.
            ThreadCollections.AddException(New Exception("Run job error: " & ex.Message & " Source: " & Msg.Source.ToString, ex), title, Msg.JobID, Msg.SessionId)
        Finally
            ' Runs on success and on failure, so a failed job can be queued again.
            JobRepository.Instance.CompleteJob(Msg)
        End Try
    End Sub
    ''' <summary>
    ''' Job types 0 to 3 are download, upload, dispatch and GPS, as the case comments note. Any
    ''' command and job type pair not listed here does nothing.
    ''' </summary>
    Private Sub ProcessJob(ByVal Msg As JobMessage)
        Select Case Msg.Command
            Case CommandType.None, SharedConstants.JobCommandType.RunOne, SharedConstants.JobCommandType.RunVisible
                Select Case Msg.Job.JobType
                    Case 0 'download
                        JobRun.RunJobDownload(Msg)
                    Case 1 ' Upload
                        JobRun.RunJobUpload(Msg)
                    Case 2 ' Dispatch
                        JobRun.RunJobDispatch(Msg)
                    Case 3 ' GPS
                        JobRun.RunJobGps(Msg)
                End Select
            Case CommandType.Approve
                Select Case Msg.Job.JobType
                    Case 0 'download
                        JobRun.RunJobDownload(Msg)
                End Select
            Case CommandType.ApproveGet
                Select Case Msg.Job.JobType
                    Case 0 'download
                        JobRun.RunJobDownload(Msg)
                    Case 3 ' GPS
                        JobRun.RunJobGps(Msg)
                End Select
            Case CommandType.GetSubmissions
                Select Case Msg.Job.JobType
                    Case 0 'download
                        JobRun.RunSubmissions(Msg)
                End Select
            Case CommandType.RunErrors
                Select Case Msg.Job.JobType
                    Case 0 'download
                        JobRun.RunErrorsDownload(Msg)
                    Case 1 ' Upload
                    Case 2 ' Dispatch
                        JobRun.RunErrorsDispatch(Msg)
                    Case 3 ' GPS
                        JobRun.RunErrorsGps(Msg)
                End Select
            Case CommandType.GetAdditionalPage, CommandType.GetNewPage, CommandType.GetPrevPage, SharedConstants.JobCommandType.ViewSubmission, SharedConstants.JobCommandType.ViewSubmissionWhere, SharedConstants.JobCommandType.ViewSubmissionMaps
                ' Paging and view commands skip JobRun. They download submissions with a fresh
                ' JobResult, then post the message back through the sender.
                JobHelper.DownloadSubmissions(Msg, MsgSender, New JobResult(Msg.Job.JobID, Msg.Job.JobType, Vars.Inst.Debug), Nothing)
                MsgSender.PostJob(Msg)
            Case CommandType.ApproveSet, CommandType.ApproveDelete
        End Select
    End Sub
#Region " WCF Callback "
#End Region
End Class
