' Consumes the shared log queue on its own loop and writes each message or exception through the
' log helper. Start blocks until messages arrive. Once cancellation is requested and a take leaves
' the queue empty, StopThread completes adding so the loop finishes after that last message.
Imports System.Threading
Imports dalreVex.Sync.Shared


Public Class LogThread
    ''' <summary>
    ''' Shared, so every instance reads the token given to the most recently constructed one.
    ''' </summary>
    Private Shared token As CancellationToken

    Private title As String
    Private isStopping As Boolean

    Public Sub New(ByVal CancelToken As CancellationToken)
        token = CancelToken
        title = "LogThread"
        isStopping = False
    End Sub

#Region "Public Methods"

    Public Sub Start()
        Try

            For Each queueMessage As LogQueueMessage In ThreadCollections.Instance.LogQueue.GetConsumingEnumerable
                'Check if canceling.
                If token.IsCancellationRequested AndAlso ThreadCollections.Instance.LogQueue.Count = 0 Then
                    ' CompleteAdding makes the consuming enumeration end after this last message,
                    ' which is still processed below.
                    StopThread()
                End If

                Try
                    ProcessMessage(queueMessage)
                Catch ex As System.Exception

                End Try
            Next
        Catch ex As System.Exception
            Try
                Utilities.Log.Instance.Log(ex, title)
            Catch ex2 As Exception
                Utilities.Log.LogToApplicationLog("LogThread Start Exception: " & ex.Message, "Sync And Save Service")
                Utilities.Log.LogToApplicationLog("LogThread Start Exception: " & ex2.Message, "Sync And Save Service")
            End Try
        End Try
    End Sub

    Private Sub StopThread()
        If Not isStopping Then
            isStopping = True

            ThreadCollections.Instance.LogQueue.CompleteAdding()
        End If
    End Sub
#End Region

#Region "Private Methods"
    Private Sub ProcessMessage(ByVal Msg As LogQueueMessage)
        Try
            ' Messages without an exception are logged with their severity and job. This method's
            ' own failures go to the application log so the loop keeps running.
            If Msg.Exception Is Nothing Then
                Utilities.Log.Instance.Log(Msg.Message, Msg.Title, Msg.JobID, Msg.Severity, False)
            Else
                Utilities.Log.Instance.Log(Msg.Exception, Msg.Title, Msg.JobID)
            End If
        Catch ex As System.Exception
            Utilities.Log.LogToApplicationLog("LogThread ProcessMessage Exception: " & ex.Message, "Sync And Save Service")
        End Try
    End Sub

    Public ReadOnly Property IsInitialized As Boolean
        Get
            Return Utilities.Log.Instance.IsInitialized
        End Get
    End Property

#End Region

End Class
