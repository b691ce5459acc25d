''' <summary>
''' Asks for an action on a job identified only by its name.
''' </summary>
Public Class JobNameMessage
    Inherits MessageBus.cMessage
    Private _JobName As String
    Private _Command As Integer
    Public Sub New(ByVal Command As CommandType, ByVal JobName As String)
        _JobName = JobName
        ' Command is held as an Integer and converted back to CommandType on read. GetJob and
        ' RunJob are other names for Run (0).
        _Command = Command
        _Type = CStr(5)
    End Sub
    Public Overrides Function ToString() As String
        Return "JobNameMessage " & _JobName.ToString
    End Function
    Public ReadOnly Property JobName As String
        Get
            Return _JobName
        End Get
    End Property
    Public ReadOnly Property Command As CommandType
        Get
            Return _Command
        End Get
    End Property
#Region "Enum"
    Enum CommandType
        Run = 0
        GetJob = 0
        RunJob = 0
    End Enum
#End Region
End Class
