Imports System.Collections.Concurrent
Imports dalreVex.Sync.Model.SharedConstants

''' <summary>
''' This process-wide singleton owns the queues that link the worker threads.
''' </summary>
Public NotInheritable Class ThreadCollections

    ''' <summary>
    ''' True makes Lazy thread-safe, so threads racing on first use all get one instance.
    ''' </summary>
    Private Shared ReadOnly _instance As New Lazy(Of ThreadCollections)(Function() New ThreadCollections, True)

    Public Shared ReadOnly Property Instance() As ThreadCollections
        Get
            Return _instance.Value
        End Get
    End Property

    Private Sub New()
    End Sub
    ''' <summary>
    ''' The queues have no capacity limit, so TryAdd does not wait. After CompleteAdding it throws
    ''' InvalidOperationException instead.
    ''' </summary>
    Public ScheduleQueue As New BlockingCollection(Of ScheduleQueueMessage)
    Public JobRunQueue As New BlockingCollection(Of JobQueueMessage)
    Public UtilityQueue As New BlockingCollection(Of UtilityQueueMessage)
    Public WcfQueue As New BlockingCollection(Of WcfQueueMessage)
    Public LogQueue As New BlockingCollection(Of LogQueueMessage)
    Public BackgroundQueue As New BlockingCollection(Of BackgroundQueueMessage)

    ''' <summary>
    ''' Adds a message to the scheduler queue for startup
    ''' </summary>
    ''' <param name="Type">The type of start message. Do not confuse with Queue message type....</param>
    Public Shared Sub AddScheduleMessage(Type As ScheduleQueueMessage.Type)
        Try
            _instance.Value.ScheduleQueue.TryAdd(New ScheduleQueueMessage With {.MessageType = Type})
        Catch ex As Exception
            ' Unlike the other helpers, a failure here is logged.
            LogHelper.Log(ex, "AddScheduleMessage", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a message to the utility queue for potential thread processing
    ''' </summary>
    ''' <param name="Msg"></param>
    Public Shared Sub AddUtilityMessage(Msg As UtilityQueueMessage)
        Try
            ' Failures are swallowed. After the utility thread calls CompleteAdding, later
            ' messages are silently dropped.
            _instance.Value.UtilityQueue.TryAdd(Msg)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a message to the background queue for processing
    ''' </summary>
    ''' <param name="Msg">The message to add</param>
    Public Shared Sub AddBackgroundMessage(Msg As BackgroundQueueMessage)
        Try
            'COMMENT: Only add one message to the background thread
            If _instance.Value.BackgroundQueue.Count = 0 Then _instance.Value.BackgroundQueue.TryAdd(Msg)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a message to the WCF queue for potential thread processing
    ''' </summary>
    ''' <param name="Msg">The message to add</param>
    Public Shared Sub AddWcfMessage(Msg As WcfQueueMessage)
        Try
            _instance.Value.WcfQueue.TryAdd(Msg)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a status message to the WCF and Log queues for monitoring
    ''' </summary>
    ''' <param name="Status">The status message to log</param>
    ''' <param name="Title">The Title of the status message</param>
    ''' <param name="ID">The ID of the job generating the status</param>
    ''' <param name="SessionId">The session Id if needed</param>
    Public Shared Sub AddStatus(Status As String, Optional Title As String = "Status", Optional ID As Guid = Nothing, Optional SessionId As String = "")
        Try
            ' Only the WCF queue receives the status. Only InvalidOperationException is caught, so
            ' other exceptions reach the caller.
            _instance.Value.WcfQueue.TryAdd(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.StatusReported, .JobID = ID, .Status = Status, .Title = Title, .SessionId = SessionId})
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>
    ''' Adds a result message to the WCF and Log queues for monitoring
    ''' </summary>
    ''' <param name="Result">The result of the processing</param>
    ''' <param name="Title">The Title of the result</param>
    ''' <param name="JobID">The ID of the job</param>
    ''' <param name="SessionId">The session Id if needed</param>
    Public Shared Sub AddResult(Result As String, Optional Title As String = "Result", Optional JobID As Guid = Nothing, Optional SessionId As String = "")
        Try
            ' Unlike AddStatus and AddException, every exception is swallowed here.
            _instance.Value.WcfQueue.TryAdd(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.ResultReported, .JobID = JobID, .Status = Result, .Title = Title, .SessionId = SessionId})
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds an exception message to the WCF and Log queues for monitoring
    ''' </summary>
    ''' <param name="Ex">The exception</param>
    ''' <param name="Title">The Title of the exception</param>
    ''' <param name="JobID">The ID of the job</param>
    ''' <param name="SessionId">The session Id if needed</param>
    Public Shared Sub AddException(Ex As Exception, Optional Title As String = "Error", Optional JobID As Guid = Nothing, Optional SessionId As String = "")
        Try
            ' As in AddStatus, only InvalidOperationException is caught.
            _instance.Value.WcfQueue.TryAdd(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.ExceptionReported, .JobID = JobID, .Title = Title, .SessionId = SessionId, .Ex = Ex})
        Catch invalidEx As InvalidOperationException
        End Try

    End Sub
End Class
