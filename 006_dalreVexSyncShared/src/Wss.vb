Public Class Wss
End Class
