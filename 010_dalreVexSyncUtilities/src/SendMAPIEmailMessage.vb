''' <summary>
''' Bus message tagged with type "10" that carries a title and a message body, both fixed at
''' construction and exposed read-only; neither is checked for Nothing or empty.
''' </summary>
Public Class SendMAPIEmailMessage
    Inherits MessageBus.cMessage
    Private _Title As String
    Private _Message As String
    Public Sub New(ByVal Title As String, ByVal Message As String)
        _Title = Title
        _Message = Message
        _Type = CStr(10)
    End Sub
    Public Overrides Function ToString() As String
        Return _Subject
    End Function
    Public ReadOnly Property Title As String
        Get
            Return _Title
        End Get
    End Property
    Public ReadOnly Property Message As String
        Get
            Return _Message
        End Get
    End Property
End Class
