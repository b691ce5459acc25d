' Adapts the shared MessageSender contract onto a message-bus cSender. Status, error and result
' calls are wrapped in StatusMessage, ErrorMessage or InformationMessage objects before sending,
' and ready-made messages pass through unchanged. Option Compare Text makes the check against the
' Ready text case-insensitive.
Option Compare Text

Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared

Public Class JobMessageSender
    Inherits [Shared].MessageSender
    Private MsgSender As Utilities.MessageBus.cSender
    Sub New(ByRef MessageSender As Utilities.MessageBus.cSender)
        MsgSender = MessageSender
    End Sub

    Overrides Sub PostStatus(ByVal Status As String, ByVal JobID As Guid)
        ' The short form never shows a message box.
        PostStatus(Status, JobID, False, False)
    End Sub

    Overrides Sub PostStatus(ByVal Status As String, ByVal JobID As Guid, ByVal ShowMessageBox As Boolean, ByVal ShowInNewMessageBox As Boolean)
        Dim msg As New StatusMessage(Status, JobID, ShowMessageBox, ShowInNewMessageBox)
        ' Statuses are logged only in debug mode and never when equal to the Ready text, so idle
        ' updates stay out of the log.
        If Status <> [Shared].My.Resources.General.Ready AndAlso Vars.Inst.Debug Then LogHelper.Log(Status, "Status", JobID)
        MsgSender.SendMessage(msg)
    End Sub

    Overrides Sub PostException(ByVal ex As Exception, ByVal Title As String, ByVal JobID As Guid)
        ' Every exception is logged before it is sent, so it is recorded even if sending throws.
        LogHelper.Log(ex, Title, JobID)
        Dim msg As New ErrorMessage(ex, Title, JobID)
        MsgSender.SendMessage(msg)
    End Sub

    Overrides Sub PostResult(ByVal Result As String, ByVal Title As String, ByVal JobID As Guid)
        Dim msg As New InformationMessage(JobID, Result, Title)
        MsgSender.SendMessage(msg)
    End Sub

    Overrides Sub PostResult(ByVal Result As JobResult)
        ' Builds the same message as the string overload, taking JobID, Message and Title from the
        ' JobResult.
        Dim msg As New InformationMessage(Result.JobID, Result.Message, Result.Title)
        MsgSender.SendMessage(msg)
    End Sub

    Overrides Sub PostJobID(ByVal Msg As JobIDMessage)
        MsgSender.SendMessage(Msg)
    End Sub

    Overrides Sub PostJob(ByVal Msg As JobMessage)
        MsgSender.SendMessage(Msg)
    End Sub

    Overrides Sub SendMessage(ByVal Msg As MessageBus.cMessage)
        MsgSender.SendMessage(Msg)
    End Sub
End Class
