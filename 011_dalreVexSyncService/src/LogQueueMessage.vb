''' <summary>
''' Log entry that holds either a text message with a chosen severity, defaulting to Information, or
''' an exception, which gets Error severity. JobID defaults to an empty Guid. Neither constructor
''' sets SessionId, and the exception constructor leaves Message as Nothing.
''' </summary>
Public Class LogQueueMessage
#Region " Properties "
    Public Message As String
    Public Title As String
    Public JobID As Guid
    Public SessionId As String
    Public Exception As Exception
    Public Severity As TraceEventType
#End Region
    Public Sub New(ByVal Message As String, ByVal Title As String, Optional ByVal JobID As Guid = Nothing, Optional ByVal Severity As TraceEventType = TraceEventType.Information)
        Me.Message = Message
        Me.Title = Title
        Me.JobID = JobID
        Me.Severity = Severity
    End Sub
    Public Sub New(ByVal Exception As Exception, ByVal Title As String, Optional ByVal JobID As Guid = Nothing)
        Me.Exception = Exception
        Me.Title = Title
        Me.JobID = JobID
        Me.Severity = TraceEventType.Error
    End Sub
End Class
