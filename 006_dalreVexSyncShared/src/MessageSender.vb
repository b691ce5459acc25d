''' <summary>
''' Where a running job posts its status, errors, results and follow-up jobs. The service and the UI each
''' supply a JobMessageSender that passes the posts on to their own message bus.
''' </summary>
Public MustInherit Class MessageSender
    MustOverride Sub PostStatus(ByVal Status As String, ByVal JobID As Guid)
    MustOverride Sub PostStatus(ByVal Status As String, ByVal JobID As Guid, ByVal ShowMessageBox As Boolean, ByVal ShowInNewMessageBox As Boolean)
    MustOverride Sub PostException(ByVal ex As Exception, ByVal Title As String, ByVal JobID As Guid)
    MustOverride Sub PostResult(ByVal Result As String, ByVal Title As String, ByVal JobID As Guid)
    MustOverride Sub PostResult(ByVal Result As Utilities.JobResult)
    MustOverride Sub PostJobID(ByVal Msg As Utilities.JobIDMessage)
    MustOverride Sub PostJob(ByVal Msg As Utilities.JobMessage)
    MustOverride Sub SendMessage(ByVal Msg As Utilities.MessageBus.cMessage)
End Class
