' Sends each log entry to the shared log queue so another thread can write it, and writes it
' straight to the logging singleton when the queue refuses it. Any exception is swallowed, so a
' logging call never throws back into its caller, whatever thread it runs on.
Imports dalreVex.Sync.Utilities

Public Class LogHelper
#Region "Overloads - Logging"
    Public Overloads Shared Sub Log(ByVal ex As Exception, ByVal Title As String, Optional ByVal JobID As Guid = Nothing)
        Try
            If Not ThreadCollections.Instance.LogQueue.TryAdd(New LogQueueMessage(ex, Title, JobID)) Then
                Global.dalreVex.Sync.Utilities.Log.Instance.Log(ex, Title, JobID)
            End If
        Catch
            'Do nothing
        End Try
    End Sub

    Public Overloads Shared Sub Log(ByVal Message As String, ByVal Title As String, Optional ByVal JobID As Guid = Nothing, Optional ByVal Severity As TraceEventType = TraceEventType.Information)
        Try
            If Not ThreadCollections.Instance.LogQueue.TryAdd(New LogQueueMessage(Message, Title, JobID, Severity)) Then
                Global.dalreVex.Sync.Utilities.Log.Instance.Log(Message, Title, JobID, Severity, False)
            End If
        Catch
            'Do nothing
        End Try
    End Sub
#End Region

End Class
