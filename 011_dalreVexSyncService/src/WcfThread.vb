' Hosts the monitoring service over net.tcp and passes events from the shared WCF queue on to
' connected clients. Start opens the host, waits for a first client, then drains the queue until
' adding is completed. StopThread runs from that loop once cancellation is requested and the queue
' is empty: it sends the stopped notice, completes the queue and closes the host. ProcessMessage
' turns each message type into a call on the one service object. Failures are logged, not
' rethrown.
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Threading
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Model

''' <summary>
''' Runs the net.tcp host and forwards queued events to connected monitoring clients until
''' cancelled.
''' </summary>
Public Class WcfThread
    ''' <summary>
    ''' Created in Start and set to Nothing by StopThread once closed.
    ''' </summary>
    Private wcfHost As ServiceHost
    Private token As CancellationToken
    Private title As String = "WcfThread"
    ''' <summary>
    ''' Makes StopThread run its body once; later calls do nothing.
    ''' </summary>
    Private isStopping As Boolean = False
    ''' <summary>
    ''' One instance is handed to the host, so its ClientCount is what the wait loop and the message
    ''' filter both read.
    ''' </summary>
    Private wcfService As WcfService

#Region "Constructor"
    Public Sub New(ByVal CancelToken As CancellationToken)
        token = CancelToken
    End Sub
#End Region

#Region "Public Methods"
    Public Sub Start()
        Try
            ThreadCollections.AddStatus(My.Resources.StatusStartWcf, title, Nothing, "")
            Dim wcfBaseAddress As String = My.Settings.WcfBaseAddress
            ' Spaces become underscores to form the endpoint's relative address, e.g. "My Sync"
            ' gives "My_Sync" under the base address.
            Dim serviceName As String = [Shared].Vars.Inst.ServiceName.Replace(" ", "_")
            LogHelper.Log("Opening " & wcfBaseAddress & "/" & serviceName, title, Nothing)
            wcfService = New WcfService
            wcfHost = New ServiceHost(wcfService, New Uri(wcfBaseAddress))
            ' Binding settings come from the configuration entry named "MyBinding" (net.tcp: Mono has no
            ' named pipes for WCF).
            Dim myBinding As New NetTcpBinding("MyBinding")
            wcfHost.AddServiceEndpoint(GetType(IWcfService), myBinding, serviceName)
            wcfHost.Open()

            Dim counter As Integer = 0
            ' Leaves the queue untouched while no client is connected, so early non-report
            ' messages are not dropped by ProcessMessage's filter. Ends at the first client, on
            ' cancellation, or after 121 half-second sleeps, about 60.5 seconds.
            Do Until (wcfService.ClientCount > 0 OrElse token.IsCancellationRequested OrElse counter > 120)
                Threading.Thread.Sleep(500)
                counter += 1
            Loop
            ' Blocks while the queue is empty and ends only after CompleteAdding has been called
            ' and every queued message has been taken.
            For Each msg As WcfQueueMessage In ThreadCollections.Instance.WcfQueue.GetConsumingEnumerable()
                ' A count of zero means the message just taken was the last one waiting; it is
                ' still processed below, after StopThread returns.
                If token.IsCancellationRequested AndAlso ThreadCollections.Instance.WcfQueue.Count = 0 Then
                    StopThread()
                End If

                ' A failure on one message is logged and does not end the loop.
                Try
                    ProcessMessage(msg)
                Catch ex As Exception
                    LogHelper.Log(ex, title, Nothing)
                End Try
            Next
        Catch ex As Exception
            LogHelper.Log(ex, title, Nothing)
        End Try
    End Sub

    Public Sub StopThread()
        If isStopping = False Then
            isStopping = True
            LogHelper.Log(My.Resources.StatusStopWcf, title, Nothing)
            Try
                ' Sent now, while the host is still open: the host is closed below, before the loop
                ' would take a queued message.
                ProcessMessage(New WcfQueueMessage With {.MessageType = WcfQueueMessage.MessageTypeID.ServiceStopped})
                ThreadCollections.Instance.WcfQueue.CompleteAdding()
            Catch ex As Exception
                LogHelper.Log(ex, title, Nothing)
            End Try
            Try
                ' With clients connected, waits half a second after the stopped notice before
                ' closing the host.
                If wcfService.ClientCount > 0 Then
                    Threading.Thread.Sleep(500)
                End If
                wcfHost.Close()
                wcfHost = Nothing
            Catch ex As Exception
                LogHelper.Log(ex, title, Nothing)
            End Try
        End If
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Maps a queued message to the matching service callback. Report messages are also written to
    ''' the log here, so they are logged even when no client is listening.
    ''' </summary>
    Private Sub ProcessMessage(ByVal Msg As WcfQueueMessage)
        Try
            ' With no client connected, messages are still taken off the queue; only the reports
            ' are handled, so that they reach the log.
            If wcfService.ClientCount > 0 OrElse (Msg.MessageType >= WcfQueueMessage.MessageTypeID.StatusReported AndAlso Msg.MessageType <= WcfQueueMessage.MessageTypeID.ExceptionReported) Then
                Select Case Msg.MessageType
                    Case WcfQueueMessage.MessageTypeID.ServiceStarting
                        wcfService.ServiceStarting()
                    Case WcfQueueMessage.MessageTypeID.ServiceStarted
                        wcfService.ServiceStarted()
                    Case WcfQueueMessage.MessageTypeID.ServiceStopping
                        wcfService.ServiceStopping()
                    Case WcfQueueMessage.MessageTypeID.ServiceStopped
                        wcfService.ServiceStopped()
                    Case WcfQueueMessage.MessageTypeID.JobStarted, WcfQueueMessage.MessageTypeID.JobStartedBackground
                        wcfService.JobStarted(Msg.JobID)
                    Case WcfQueueMessage.MessageTypeID.JobCompleted
                        wcfService.JobCompleted(Msg.JobID)
                        ' A completed job also tells clients to refresh their job and log lists.
                        wcfService.JobListUpdated(Nothing)
                        wcfService.LogListUpdated(Nothing)
                    Case WcfQueueMessage.MessageTypeID.JobUpdated
                        ' Data is cast to the type this message type carries; a mismatch throws
                        ' and is logged by the handler below.
                        wcfService.JobUpdated(Msg.JobID, Msg.SessionId, CType(Msg.Data, JobContract))
                    Case WcfQueueMessage.MessageTypeID.StatusReported
                        ' Status reports are logged at Verbose, results and exceptions at the
                        ' logger's default level.
                        LogHelper.Log(Msg.Status, Msg.Title, Msg.JobID, TraceEventType.Verbose)
                        wcfService.StatusReported(Msg.JobID, Msg.SessionId, Msg.Status)
                    Case WcfQueueMessage.MessageTypeID.ResultReported
                        LogHelper.Log(Msg.Status, Msg.Title, Msg.JobID)
                        wcfService.ResultReported(Msg.JobID, Msg.SessionId, Msg.Status)
                    Case WcfQueueMessage.MessageTypeID.ExceptionReported
                        LogHelper.Log(Msg.Ex, Msg.Title, Msg.JobID)
                        wcfService.ExceptionReported(Msg.JobID, Msg.SessionId, Msg.Ex)
                    Case WcfQueueMessage.MessageTypeID.LicenseChanged
                        wcfService.LicenseChangedInService()
                    Case WcfQueueMessage.MessageTypeID.AvailableVersionChanged
                        Dim vm As VersionMessage = CType(Msg.Data, VersionMessage)
                        wcfService.AvailableVersionChanged(vm.Message, vm.Link)
                    Case WcfQueueMessage.MessageTypeID.JobListUpdated
                        wcfService.JobListUpdated(Nothing)
                    Case WcfQueueMessage.MessageTypeID.LogListUpdated
                        wcfService.LogListUpdated(Nothing)
                End Select
            End If
        Catch ex As Exception
            LogHelper.Log(ex, title, Nothing)
        End Try
    End Sub
#End Region

End Class
