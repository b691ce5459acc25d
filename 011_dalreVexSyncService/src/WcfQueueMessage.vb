''' <summary>
''' Event posted to the WCF queue. MessageType names the event; status, result and exception posts
''' fill Title, JobID and SessionId plus Status or Ex, and AvailableVersionChanged carries the
''' update result in Data.
''' </summary>
Public Class WcfQueueMessage
    Public MessageType As MessageTypeID

    Public Enum MessageTypeID
        ServiceStarting
        ServiceStarted
        ServiceStopping
        ServiceStopped
        JobStarted
        JobStartedBackground
        JobCanceled
        JobCompleted
        JobUpdated
        ''' <summary>
        ''' Something interesting to be displayed to the user?
        ''' </summary>
        StatusReported
        ResultReported
        ExceptionReported
        LicenseChanged
        AvailableVersionChanged
        JobListUpdated
        LogListUpdated
    End Enum
    Public JobID As Guid
    Public JobName As String
    Public Status As String
    Public Title As String
    Public Ex As Exception
    Public Data As Object

    Public SessionId As String
End Class
