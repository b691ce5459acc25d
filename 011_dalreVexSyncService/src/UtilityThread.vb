' Consumes the utility queue on a dedicated thread and runs maintenance tasks by message type: a
' network time check, an update check that notifies the WCF queue, log cleanup, and database
' compaction. Types not handled in ProcessMessage are ignored. Cancellation is noticed only when a
' message arrives; StopThread then marks the queue complete so the consuming loop ends. A failure
' in a single message is reported as an exception status, so the loop keeps running.
Imports System.Threading
Imports dalreVex.Sync.Couchbase
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities


Public Class UtilityThread
    ''' <summary>
    ''' Shared, so every instance uses the token given to the most recently constructed one.
    ''' </summary>
    Private Shared token As CancellationToken
    Private baseDirectory As String
    Private title As String

    Public Sub New(ByVal CancelToken As CancellationToken)
        token = CancelToken
        title = "Utility"
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' A thread to monitor the status of some services. Is it stopped? etc.
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Public Sub Start()
        Try
            ThreadCollections.AddStatus(My.Resources.StatusStartUtilityThread, title)

            'COMMENT: Parse the incoming message
            For Each msg In ThreadCollections.Instance.UtilityQueue.GetConsumingEnumerable()
                ' Once adding is complete, any remaining messages are drained without being
                ' processed, and the enumeration ends when the queue is empty.
                If Not ThreadCollections.Instance.UtilityQueue.IsAddingCompleted Then
                    ' StopSub posts an empty message after cancelling, so this check runs even
                    ' when no other work is queued.
                    If token.IsCancellationRequested Then
                        StopThread()
                    Else
                        Try
                            'COMMENT: Process the queue message
                            ProcessMessage(msg)

                        Catch ex As Exception
                            ' The message type is appended to the title, e.g. "Utility
                            ' CompactDatabase".
                            ThreadCollections.AddException(ex, title & " " & msg.MessageType.ToString)
                        End Try
                    End If
                End If
            Next

        Catch ex As Exception
            ThreadCollections.AddException(ex, title)

        End Try
    End Sub
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Stops the thread according to the values passed.
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Private Sub StopThread()

        ' After CompleteAdding, further TryAdd calls throw InvalidOperationException, which
        ' AddUtilityMessage swallows.
        ThreadCollections.AddStatus(My.Resources.StatusStopUtility, title)

        'COMMENT: Flag that we don't want to add any new items to the queue
        ThreadCollections.Instance.UtilityQueue.CompleteAdding()
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Processes the current queue message according to set options
    ''' </summary>
    ''' <param name="Msg">The incoming message</param>
    ''' ----------------------------------------------------------------------------
    ''' <CodeReview>Done</CodeReview>
    Private Sub ProcessMessage(Msg As UtilityQueueMessage)
        Select Case Msg.MessageType
            Case UtilityQueueMessage.Type.CheckNetworkTime

                ' Not wrapped here, so a failure reaches the per-message Catch in Start and is
                ' reported to the WCF queue.
                [Shared].NetworkTimeHelper.CheckNetworkTime()

            Case UtilityQueueMessage.Type.CheckForUpdates
                Try
                    Dim msgToSend = dalreVex.Sync.Shared.ApplicationHelper.CheckForUpdates()
                    ' Any non-null result raises LicenseChanged; AvailableVersionChanged is sent,
                    ' carrying the result as Data, only when its Content is non-empty.
                    If msgToSend IsNot Nothing Then
                        ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.LicenseChanged})
                        If msgToSend.Content <> "" Then ThreadCollections.AddWcfMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.AvailableVersionChanged, .Data = msgToSend})
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, title & " Check Updates", Nothing)
                End Try
            Case UtilityQueueMessage.Type.CleanUpLog

                Log.Instance.CleanUpLogFiles(Vars.Inst.Vals.LogDaysToKeep)
            Case UtilityQueueMessage.Type.CompactDatabase
                Try
                    ' Compaction errors are only logged, not reported to the WCF queue.
                    Couchbase.Db.Instance(Vars.Inst.ConfigDatabase).Compact()
                Catch ex As Exception
                    LogHelper.Log(ex, title & " Compact Db", Nothing)
                End Try
        End Select
    End Sub

End Class
