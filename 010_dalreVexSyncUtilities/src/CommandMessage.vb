' Bus message carrying one CommandMessageType, stamped with type code 9 so that cTypeEquals("9")
' filters select it.
Imports dalreVex.Sync.Model.SharedConstants
''' <summary>
''' A command between parts of the program, optionally for one job.
''' </summary>
Public Class CommandMessage
    Inherits MessageBus.cMessage
    Private _Command As CommandMessageType
    Private _JobID As Guid
    Public Sub New(ByVal Command As CommandMessageType)
        _Command = Command
        _Type = CStr(9)
    End Sub
    Public Overrides Function ToString() As String
        Return "CommandMessage " & _Command.ToString
    End Function
    Public ReadOnly Property Command As CommandMessageType
        Get
            Return _Command
        End Get
    End Property
    ''' <summary>
    ''' Settable because the constructor takes only the command; if it is never set, it stays
    ''' Guid.Empty.
    ''' </summary>
    Public Property JobID As Guid
        Get
            Return _JobID
        End Get
        Set(value As Guid)
            _JobID = value
        End Set
    End Property
End Class
