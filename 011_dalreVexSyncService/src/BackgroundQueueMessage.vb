''' <summary>
''' Queue item that triggers one background download pass and carries a start time.
''' </summary>
Public Class BackgroundQueueMessage
#Region " Properties "
    Public StartTime As DateTime
#End Region
End Class
