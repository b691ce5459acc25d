Public Class SPClaimsHelper
End Class
