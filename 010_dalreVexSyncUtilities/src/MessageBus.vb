Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' In-process publish/subscribe bus. A cSender stamps its role on each message and posts it; every
''' connected cReceiver whose filter takes the message queues it, and raises MessageReceived either
''' on the thread that calls DeliverWaitingMessages or on its own background thread (StartAsync).
''' </summary>
Namespace MessageBus

    ''' <summary>
    ''' Base of every message on the bus: sender role, type code, subject and content, as in the
    ''' model's Contract.
    ''' </summary>
    Public Class cMessage
        Protected _SenderRole As String = ""
        Protected _SenderRef As String = ""
        Protected _Subject As String = ""
        Protected _Type As String = ""
        Protected _Content As String = ""

        Protected Sub New()
        End Sub

        Public Sub New(ByVal SenderRole As String, ByVal Type As String, ByVal Subject As String, Optional ByVal SenderRef As String = "", Optional ByVal Content As String = "")
            _SenderRole = SenderRole
            _Type = Type
            _Subject = Subject
            _SenderRef = SenderRef
            _Content = Content
        End Sub

        Public Property SenderRole As String
            Get
                Return _SenderRole
            End Get
            Set(value As String)
                _SenderRole = value
            End Set
        End Property

        Public ReadOnly Property SenderRef As String
            Get
                Return _SenderRef
            End Get
        End Property

        Public ReadOnly Property Subject As String
            Get
                Return _Subject
            End Get
        End Property

        Public ReadOnly Property Type As String
            Get
                Return _Type
            End Get
        End Property

        Public ReadOnly Property Content As String
            Get
                Return _Content
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The bus itself: the list of connected receivers.
    ''' </summary>
    Public Class cBus
        Private Shared ReadOnly _Receivers As New List(Of cReceiver)

        Friend Shared Sub Connect(ByVal Receiver As cReceiver)
            SyncLock _Receivers
                If Not _Receivers.Contains(Receiver) Then _Receivers.Add(Receiver)
            End SyncLock
        End Sub

        Friend Shared Sub Disconnect(ByVal Receiver As cReceiver)
            SyncLock _Receivers
                _Receivers.Remove(Receiver)
            End SyncLock
        End Sub

        Friend Shared Sub Post(ByVal Message As cMessage)
            Dim Receivers As cReceiver()
            SyncLock _Receivers
                Receivers = _Receivers.ToArray
            End SyncLock
            For Each Receiver In Receivers
                Receiver.Offer(Message)
            Next
        End Sub

        ''' <summary>
        ''' Disconnects every receiver and ends their background threads.
        ''' </summary>
        Public Shared Sub StopBusNow()
            Dim Receivers As cReceiver()
            SyncLock _Receivers
                Receivers = _Receivers.ToArray
                _Receivers.Clear()
            End SyncLock
            For Each Receiver In Receivers
                Receiver.StopAsync()
            Next
        End Sub
    End Class

    Public Class cSender
        Private ReadOnly _Role As String

        Public Sub New(ByVal Role As String)
            _Role = Role
        End Sub

        Public Sub SendMessage(ByVal Message As cMessage)
            Message.SenderRole = _Role
            cBus.Post(Message)
        End Sub
    End Class

    Public Class cReceiver
        Private ReadOnly _Role As String
        Private ReadOnly _Waiting As New BlockingCollection(Of cMessage)
        Private _Cancel As CancellationTokenSource

        Public Event MessageReceived(ByVal Message As cMessage)

        ''' <summary>
        ''' Nothing takes every message.
        ''' </summary>
        Public Property Filter As cFilter

        Public Sub New(ByVal Role As String)
            _Role = Role
        End Sub

        Public Sub Connect()
            cBus.Connect(Me)
        End Sub

        Public Sub Disconnect()
            cBus.Disconnect(Me)
        End Sub

        Friend Sub Offer(ByVal Message As cMessage)
            If Filter Is Nothing OrElse Filter.Takes(Message) Then _Waiting.Add(Message)
        End Sub

        ''' <summary>
        ''' Raises MessageReceived on the calling thread for every message queued so far.
        ''' </summary>
        Public Sub DeliverWaitingMessages()
            Dim Message As cMessage = Nothing
            Do While _Waiting.TryTake(Message)
                RaiseEvent MessageReceived(Message)
            Loop
        End Sub

        ''' <summary>
        ''' Raises MessageReceived on a background thread as messages arrive.
        ''' </summary>
        Public Sub StartAsync()
            If _Cancel IsNot Nothing Then Exit Sub
            _Cancel = New CancellationTokenSource
            Dim Token = _Cancel.Token
            Dim Worker As New Thread(Sub()
                                         Try
                                             For Each Message In _Waiting.GetConsumingEnumerable(Token)
                                                 RaiseEvent MessageReceived(Message)
                                             Next
                                         Catch ex As OperationCanceledException
                                         End Try
                                     End Sub)
            Worker.IsBackground = True
            Worker.Name = "MessageBus " & _Role
            Worker.Start()
        End Sub

        Friend Sub StopAsync()
            If _Cancel IsNot Nothing Then _Cancel.Cancel()
        End Sub
    End Class

    ''' <summary>
    ''' A test on a message; filters combine with And_, And_Not and Or_.
    ''' </summary>
    Public Class cFilter
        Private ReadOnly _Test As Func(Of cMessage, Boolean)

        Public Property FilterName As String = ""

        Protected Sub New(ByVal Test As Func(Of cMessage, Boolean))
            _Test = Test
        End Sub

        Public Function Takes(ByVal Message As cMessage) As Boolean
            Return _Test(Message)
        End Function

        Public Function And_(ByVal Other As cFilter) As cFilter
            Return New cFilter(Function(m) Takes(m) AndAlso Other.Takes(m))
        End Function

        Public Function And_Not(ByVal Other As cFilter) As cFilter
            Return New cFilter(Function(m) Takes(m) AndAlso Not Other.Takes(m))
        End Function

        Public Function Or_(ByVal Other As cFilter) As cFilter
            Return New cFilter(Function(m) Takes(m) OrElse Other.Takes(m))
        End Function
    End Class

    ''' <summary>
    ''' Takes messages of one type code. An enum value passed here becomes its number.
    ''' </summary>
    Public Class cTypeEquals
        Inherits cFilter
        Public Sub New(ByVal Type As String)
            MyBase.New(Function(m) m.Type = Type)
        End Sub
    End Class

    ''' <summary>
    ''' Takes messages sent by one role.
    ''' </summary>
    Public Class cRoleEquals
        Inherits cFilter
        Public Sub New(ByVal Role As String)
            MyBase.New(Function(m) m.SenderRole = Role)
        End Sub
    End Class

End Namespace
