''' <summary>
''' Carries a request to start or stop the job scheduler.
''' </summary>
Public Class ScheduleQueueMessage
    Public MessageType As ScheduleQueueMessage.Type

    Public Enum Type
        StartJobSchedule
        StopJobSchedule
    End Enum
End Class
