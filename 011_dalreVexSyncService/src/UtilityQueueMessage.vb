''' <summary>
''' Request on the utility queue: MessageType chooses the task in UtilityThread, and a new message
''' defaults to Source UI and Type CheckForUpdates.
''' </summary>
Public Class UtilityQueueMessage
    Public MessageSource As Source
    Public MessageType As Type
    Public Enum Source
        UI
        Scheduler
        Job
    End Enum

    Public Enum Type
        CheckForUpdates
        CheckLicense
        SendSmtpMessage
        CleanUpLog
        CheckNetworkTime
        CompactDatabase
        BackgroundDownload
    End Enum

    Public SendSMTPEmailContract As Model.SendSMTPEmailContract
    Public SendMAPIEmailContract As Model.SendMAPIEmailContract
End Class
