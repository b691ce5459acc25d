''' <summary>
''' Carries an exception and its title, optionally tied to a job.
''' </summary>
Public Class ErrorMessage
    Inherits MessageBus.cMessage
    Private _Ex As Exception
    Private _Title As String
    Private _JobID As Guid
    ''' <summary>
    ''' JobID defaults to Nothing, which for a Guid is Guid.Empty, so errors without a job carry the
    ''' empty ID.
    ''' </summary>
    Public Sub New(ByVal Ex As Exception, ByVal Title As String, Optional ByVal JobID As Guid = Nothing)
        _Ex = Ex
        _Title = Title
        _JobID = JobID
        ' Title doubles as the base Subject, and type code "0" lets cTypeEquals filters pick out
        ' error messages.
        _Subject = Title
        _Type = CStr(0)
    End Sub
    Public ReadOnly Property Ex As Exception
        Get
            Return _Ex
        End Get
    End Property
    Public ReadOnly Property Title As String
        Get
            Return _Title
        End Get
    End Property
    Public ReadOnly Property JobID As Guid
        Get
            Return _JobID
        End Get
    End Property
End Class
