Imports dalreVex.Sync.Model.SharedConstants

''' <summary>
''' The service's sender for a running job: statuses, results and errors go to the WCF queue for the
''' session that asked (an empty SessionId reaches every client), updated jobs go back as JobUpdated,
''' and follow-up jobs go to the run queue.
''' </summary>
Public Class JobMessageSender
    Inherits [Shared].MessageSender
    Public Title As String = "Job"
    Public SessionId As String = ""

    Public Sub New()
    End Sub

    Overrides Sub PostStatus(ByVal Status As String, ByVal JobID As Guid)
        PostStatus(Status, JobID, False, False)
    End Sub

    Overrides Sub PostStatus(ByVal Status As String, ByVal JobID As Guid, ByVal ShowMessageBox As Boolean, ByVal ShowInNewMessageBox As Boolean)
        ThreadCollections.AddStatus(Status, Title, JobID, SessionId)
    End Sub

    Overrides Sub PostException(ByVal ex As Exception, ByVal Title As String, ByVal JobID As Guid)
        ThreadCollections.AddException(ex, Title, JobID, SessionId)
    End Sub

    Overrides Sub PostResult(ByVal Result As String, ByVal Title As String, ByVal JobID As Guid)
        ThreadCollections.AddResult(Result, Title, JobID, SessionId)
    End Sub

    Overrides Sub PostResult(ByVal Result As JobResult)
        ThreadCollections.AddResult(Result.Message, Result.Title, Result.JobID, SessionId)
    End Sub

    Overrides Sub PostJobID(ByVal Msg As JobIDMessage)
        JobRepository.Instance.AddJobToRunQueue(New JobQueueMessage(Msg.JobID, Msg.Source, CType(Msg.Command, JobCommandType), SessionId))
    End Sub

    Overrides Sub PostJob(ByVal Msg As JobMessage)
        ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.JobUpdated, .JobID = Msg.Job.JobID, .SessionId = SessionId, .Data = JobHelper.GetContractFromMessage(Msg)})
    End Sub

    Overrides Sub SendMessage(ByVal Msg As MessageBus.cMessage)
        LogHelper.Log(Msg.ToString, Title, Nothing, TraceEventType.Verbose)
    End Sub
End Class
