''' <summary>
''' Version notice: the text to show and a link.
''' </summary>
Public Class VersionMessage
    Inherits MessageBus.cMessage
    Private _Message As String
    Private _Link As String
    Public Sub New(ByVal Message As String, ByVal Link As String)
        _Message = Message
        ' The service forwards a version notice only when Content is not empty.
        _Content = Message
        ' The link is stored as given and is not checked as a URI.
        _Link = Link
        ' Type code 8, distinct from the other message classes here.
        _Type = CStr(8)
    End Sub
    Public ReadOnly Property Message As String
        Get
            Return _Message
        End Get
    End Property
    Public ReadOnly Property Link As String
        Get
            Return _Link
        End Get
    End Property
End Class
