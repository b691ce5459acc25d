' Carries everything needed to send one job notification over the message bus under type "11":
' server, port, credentials, sender, recipient, title, body, SSL and attachment flags, the job
' result and the provider. The constructor fills every field through its property, and every
' property stays writable. A receiver or an earlier stage can therefore change a setting before
' the notification goes out. No value is checked here, so an empty or malformed server, port or
' address reaches the receiver as is.
Imports dalreVex.Sync.Model.SharedConstants
Public Class SendNotificationMessage
    Inherits MessageBus.cMessage
    Private _JobID As Guid
    Private _Server As String
    ''' <summary>
    ''' Port is kept as text; nothing here checks that it is numeric or in range.
    ''' </summary>
    Private _Port As String
    Private _Username As String
    ''' <summary>
    ''' Password is stored and returned exactly as passed, and this class never decrypts or
    ''' transforms it.
    ''' </summary>
    Private _Password As String
    Private _Sender As String
    Private _Recipient As String
    Private _Title As String
    Private _Message As String
    Private _SSL As Boolean
    Private _AttachFiles As Boolean
    Private _AttachSubmissionFiles As Boolean
    Private _Result As JobResult
    Private _ShowMessageBox As Boolean
    Private _Provider As NotificationProvider
    Public Property JobID As Guid
        Get
            Return _JobID
        End Get
        Set(ByVal value As Guid)
            _JobID = value
        End Set
    End Property
    Public Property Server As String
        Get
            Return _Server
        End Get
        Set(ByVal value As String)
            _Server = value
        End Set
    End Property
    Public Property Port As String
        Get
            Return _Port
        End Get
        Set(ByVal value As String)
            _Port = value
        End Set
    End Property
    Public Property Username As String
        Get
            Return _Username
        End Get
        Set(ByVal value As String)
            _Username = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property
    Public Property Sender As String
        Get
            Return _Sender
        End Get
        Set(ByVal value As String)
            _Sender = value
        End Set
    End Property
    Public Property Recipient As String
        Get
            Return _Recipient
        End Get
        Set(ByVal value As String)
            _Recipient = value
        End Set
    End Property
    Public Property Title As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property
    Public Property Message As String
        Get
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value
        End Set
    End Property
    Public Property SSL As Boolean
        Get
            Return _SSL
        End Get
        Set(ByVal value As Boolean)
            _SSL = value
        End Set
    End Property
    Public Property AttachFiles As Boolean
        Get
            Return _AttachFiles
        End Get
        Set(ByVal value As Boolean)
            _AttachFiles = value
        End Set
    End Property
    Public Property AttachSubmissionFiles As Boolean
        Get
            Return _AttachSubmissionFiles
        End Get
        Set(ByVal value As Boolean)
            _AttachSubmissionFiles = value
        End Set
    End Property
    Public Property Result As JobResult
        Get
            Return _Result
        End Get
        Set(ByVal value As JobResult)
            _Result = value
        End Set
    End Property
    Public Property ShowMessageBox As Boolean
        Get
            Return _ShowMessageBox
        End Get
        Set(ByVal value As Boolean)
            _ShowMessageBox = value
        End Set
    End Property
    ''' <summary>
    ''' Provider selects the kind of notification; this class only supplies its default, Email.
    ''' </summary>
    Public Property Provider As NotificationProvider
        Get
            Return _Provider
        End Get
        Set(ByVal value As NotificationProvider)
            _Provider = value
        End Set
    End Property
    ''' <summary>
    ''' ShowMessageBox defaults to False and Provider to NotificationProvider.Email, so a caller
    ''' that passes only the first thirteen arguments gets an email notification with no message box
    ''' flag.
    ''' </summary>
    Public Sub New(ByVal JobID As Guid, ByVal Server As String, ByVal Port As String, ByVal Username As String, ByVal Password As String, ByVal Sender As String, ByVal Recipient As String, ByVal Title As String, ByVal Message As String, SSL As Boolean, AttachFiles As Boolean, AttachSubmissionFiles As Boolean, Result As JobResult, Optional ShowMessageBox As Boolean = False, Optional Provider As NotificationProvider = NotificationProvider.Email)
        ' _Type is set directly on the base field; the other values go through property setters
        ' that only store them.
        _Type = CStr(11)
        Me.JobID = JobID
        Me.Server = Server
        Me.Port = Port
        Me.Username = Username
        Me.Password = Password
        Me.Sender = Sender
        Me.Recipient = Recipient
        Me.Title = Title
        Me.Message = Message
        Me.SSL = SSL
        Me.AttachFiles = AttachFiles
        Me.AttachSubmissionFiles = AttachSubmissionFiles
        Me.Result = Result
        Me.ShowMessageBox = ShowMessageBox
        Me.Provider = Provider
    End Sub
End Class
