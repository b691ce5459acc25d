Imports dalreVex.Sync.Model.SharedConstants
''' <summary>
''' Asks for an action on a job identified by its ID; the bus twin of JobIDContract.
''' </summary>
Public Class JobIDMessage
    Inherits MessageBus.cMessage
    Private _JobID As Guid
    Private _Command As JobIDCommandType
    Private _Source As JobSourceType
    Private _FileName As String = ""
    Public Sub New(ByVal Command As JobIDCommandType, ByVal JobID As Guid, ByVal Source As JobSourceType)
        _Command = Command
        _JobID = JobID
        _Source = Source
        _Type = CStr(2)
    End Sub
    ''' <summary>
    ''' Exports the job to FileName, as the matching JobIDContract constructor does.
    ''' </summary>
    Public Sub New(ByVal JobID As Guid, ByVal FileName As String)
        _Command = JobIDCommandType.Export
        _JobID = JobID
        _FileName = FileName
        _Type = CStr(2)
    End Sub
    Public Overrides Function ToString() As String
        Return "JobIDMessage " & _JobID.ToString
    End Function
    Public ReadOnly Property JobID As Guid
        Get
            Return _JobID
        End Get
    End Property
    Public ReadOnly Property Command As JobIDCommandType
        Get
            Return _Command
        End Get
    End Property
    Public ReadOnly Property Source As JobSourceType
        Get
            Return _Source
        End Get
    End Property
    Public ReadOnly Property FileName As String
        Get
            Return _FileName
        End Get
    End Property
End Class
