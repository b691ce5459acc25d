' Work item for the job run queue. It names a job by ID together with its source, command and
' optional session, and it can carry a prebuilt JobMessage or JobContract, which JobRunThread uses
' instead of loading the job by ID. Equality and hashing use only the job ID, so two messages for
' the same job with different commands compare equal.
Imports System.Threading
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Public Class JobQueueMessage
#Region " Variables "
    Private _JobID As Guid
    Private _Source As JobSourceType
    Private _Command As JobCommandType
    ''' <summary>
    ''' Set by JobRepository.AddJobToRunQueue before the message is queued. The job is skipped or
    ''' stopped through this token when CancelJob signals its source.
    ''' </summary>
    Public CancelToken As CancellationToken
    Private _SessionId As String
    Public JobContract As JobContract
    Public JobMessage As JobMessage
#End Region 'Variables
    Public Sub New(ByVal JobID As Guid, ByVal Source As JobSourceType, ByVal Command As JobCommandType, Optional ByVal SessionId As String = "")
        _JobID = JobID
        _Source = Source
        _Command = Command
        _SessionId = SessionId
    End Sub
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType Then
            Return False
        End If
        ' The type check above guarantees that this implicit cast succeeds.
        Dim Msg As JobQueueMessage = obj
        Return ((Me._JobID = Msg.JobID))
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return _JobID.GetHashCode
    End Function
#Region " Properties "
    Public ReadOnly Property JobID() As Guid
        Get
            Return _JobID
        End Get
    End Property
    Public ReadOnly Property Source() As JobSourceType
        Get
            Return _Source
        End Get
    End Property

    Public ReadOnly Property Command() As JobCommandType
        Get
            Return _Command
        End Get
    End Property

    Public ReadOnly Property SessionId As String
        Get
            Return _SessionId
        End Get
    End Property
#End Region 'Properties
End Class
