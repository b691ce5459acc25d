''' <summary>
''' Holds a WsID and PW pair as two settable strings.
''' </summary>
Public Class Wss
    Public Property WsID As String
    Public Property PW As String
End Class
