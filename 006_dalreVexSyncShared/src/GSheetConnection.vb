Public Class GSheetConnection
End Class
