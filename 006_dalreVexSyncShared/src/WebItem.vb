Public Class WebItem
End Class
Public Class WebFolder
End Class
