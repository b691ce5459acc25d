''' <summary>
''' Service class whose start and stop handlers are empty, so starting or stopping it does nothing.
''' </summary>
Public Class DummyService
    Protected Overrides Sub OnStart(ByVal args() As String)
    End Sub
    Protected Overrides Sub OnStop()
    End Sub
End Class
