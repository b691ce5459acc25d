''' <summary>
''' Information text with its title, optionally tied to a job.
''' </summary>
Public Class InformationMessage
    Inherits MessageBus.cMessage
    Private _JobID As Guid
    Private _Message As String
    Private _Title As String
    ''' <summary>
    ''' Unlike ErrorMessage, JobID is a required argument here.
    ''' </summary>
    Public Sub New(ByVal JobID As Guid, ByVal Message As String, ByVal Title As String)
        _JobID = JobID
        _Message = Message
        _Title = Title
        ' Title and Message are copied into the base Subject and Content, so code that sees only a
        ' cMessage still reads them; type code "1" marks information messages.
        _Subject = Title
        _Content = Message
        _Type = CStr(1)
    End Sub
    Public ReadOnly Property JobID As Guid
        Get
            Return _JobID
        End Get
    End Property
    Public ReadOnly Property Message As String
        Get
            Return _Message
        End Get
    End Property
    Public ReadOnly Property Title As String
        Get
            Return _Title
        End Get
    End Property
End Class
