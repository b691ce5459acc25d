''' <summary>
''' Bus message tagged with type "7" that carries a status text plus, optionally, a job ID and two
''' display flags. Each of the four constructors takes one more argument than the last. Whatever is
''' left out defaults to Guid.Empty for JobID and to False for ShowMessageBox and
''' ShowInNewMessageBox. Every value is read-only once built, and the two flags are independent, so
''' ShowInNewMessageBox can be True while ShowMessageBox is False. ToString puts "StatusMessage "
''' before the text.
''' </summary>
Public Class StatusMessage
    Inherits MessageBus.cMessage
    Private _Status As String
    Private _JobID As Guid
    Private _ShowMessageBox As Boolean
    Private _ShowInNewMessageBox As Boolean
    Public Sub New(ByVal Status As String)
        _Status = Status
        _Type = CStr(7)
        _ShowMessageBox = False
        _ShowInNewMessageBox = False
    End Sub
    Public Sub New(ByVal Status As String, JobID As Guid)
        _Status = Status
        _JobID = JobID
        _Type = CStr(7)
        _ShowMessageBox = False
        _ShowInNewMessageBox = False
    End Sub
    Public Sub New(ByVal Status As String, JobID As Guid, ShowMessageBox As Boolean)
        _Status = Status
        _JobID = JobID
        _Type = CStr(7)
        _ShowMessageBox = ShowMessageBox
        _ShowInNewMessageBox = False
    End Sub
    Public Sub New(ByVal Status As String, JobID As Guid, ShowMessageBox As Boolean, ShowInNewMessageBox As Boolean)
        _Status = Status
        _JobID = JobID
        _Type = CStr(7)
        _ShowMessageBox = ShowMessageBox
        _ShowInNewMessageBox = ShowInNewMessageBox
    End Sub
    Public Overrides Function ToString() As String
        Return "StatusMessage " & _Status
    End Function
    Public ReadOnly Property Status As String
        Get
            Return _Status
        End Get
    End Property
    Public ReadOnly Property JobID As Guid
        Get
            Return _JobID
        End Get
    End Property
    Public ReadOnly Property ShowMessageBox As Boolean
        Get
            Return _ShowMessageBox
        End Get
    End Property
    Public ReadOnly Property ShowInNewMessageBox As Boolean
        Get
            Return _ShowInNewMessageBox
        End Get
    End Property
End Class
