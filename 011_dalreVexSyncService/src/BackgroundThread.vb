' Runs a consumer loop that drains the background queue on its own thread. Each message triggers
' one pass: JobRepository picks the eligible download jobs, each job runs in background mode only
' once the job run queue is empty, and the copied rows are merged back through SaveJobsBackground.
' Start blocks until the queue is marked complete, so the caller should run it on a dedicated
' thread. The cancellation token is kept in a Shared field, so constructing another instance
' replaces the token that every instance checks.
Imports System.Threading
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model
Public Class BackgroundThread
#Region " Properties "
    Private Shared token As CancellationToken
    Private title As String
    Private MsgSender As JobMessageSender
#End Region 'Properties
    Public Sub New(ByVal CancelToken As CancellationToken)
        token = CancelToken
        title = "BackgroundThread"
    End Sub
    Public Sub Start()
        Try
            ThreadCollections.AddStatus(My.Resources.StatusStartJobThread, title, Nothing, "")
            MsgSender = New JobMessageSender
            MsgSender.Title = title

            ' GetConsumingEnumerable blocks while the queue is empty. It ends only after
            ' CompleteAdding has been called and the remaining items are taken.
            For Each Msg As BackgroundQueueMessage In ThreadCollections.Instance.BackgroundQueue.GetConsumingEnumerable()
                ' Once adding is completed, the remaining messages are still taken but are not
                ' processed, so the queue drains and the loop ends.
                If Not ThreadCollections.Instance.BackgroundQueue.IsAddingCompleted Then
                    ' Cancellation is checked only when a message arrives, so a cancel made while
                    ' the queue is idle takes effect on the next message.
                    If token.IsCancellationRequested Then
                        'dont run any more jobs
                        StopThread()
                    Else

                        ' This per-message catch keeps one failing pass from ending the consumer
                        ' loop.
                        Try
                            ProcessMessage(Msg)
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
    Private Sub StopThread()
        ThreadCollections.Instance.BackgroundQueue.CompleteAdding()
    End Sub
    Private Sub ProcessMessage(ByVal Msg As BackgroundQueueMessage)
        Try
            ' Background download stays off when the setting is null, not only when it is False.
            If Not Vars.Inst.Vals.IsBackgroundDownloadNull AndAlso Vars.Inst.Vals.BackgroundDownload Then
                Dim JobIDs As List(Of Guid) = JobRepository.Instance.GetJobsToRunBackground

                ' This dataset collects the copied row of every job run in this pass, so the
                ' results are saved together in one write at the end.
                Dim BackgroundJobs As New JobDataSet
                If JobIDs.Count > 0 Then
                    Dim JobRun As New JobRun(MsgSender, Nothing)
                    For Each JobID As Guid In JobIDs
                        ' Ctr runs from 0 to 25, which gives 26 checks with a 50-second sleep
                        ' after each one that finds jobs still queued. A job therefore waits up to
                        ' 26 × 50 = 1300 seconds for the run queue to empty before it is skipped.
                        For Ctr As Integer = 0 To 25
                            If ThreadCollections.Instance.JobRunQueue.Count = 0 Then
                                'run the job
                                Dim JobRow As JobDataSet.JobRow = JobRepository.Instance.GetJobForBackground(JobID, BackgroundJobs)
                                ' The job was removed from the repository's dataset after the list
                                ' was built, so it is skipped.
                                If JobRow Is Nothing Then
                                    Exit For
                                End If
                                Dim JobMessage As New JobMessage(SharedConstants.JobCommandType.DownloadBackground, SharedConstants.JobSourceType.Background, JobRow, Nothing)
                                JobRun.RunJobDownloadBackground(JobMessage)
                                Exit For
                            End If
                            Threading.Thread.Sleep(50 * 1000)
                        Next
                    Next

                    'save the jobs
                    JobRepository.Instance.SaveJobsBackground(BackgroundJobs)
                End If
                ' The count is of the jobs selected, not of those that actually ran.
                LogHelper.Log("Completed background download for " & JobIDs.Count & " job(s).", title, Nothing, TraceEventType.Information)
            End If
        Catch ex As Exception
            LogHelper.Log(ex, title & " Background", Nothing)
        End Try

    End Sub
#Region " WCF Callback "
#End Region
End Class
