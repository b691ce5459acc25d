''' <summary>
''' Pairs a result string with an attempt number for one request.
''' </summary>
Public Class RequestResult

    Public Property ResultString As String

    Public Property AttemptNumber As Int32
End Class
