''' <summary>
''' String names grouped by context: wrapper root and data element names, the data element name, and
''' submission row field names including record id, record index, type and the values "GROUP" and
''' "PICTURE".
''' </summary>
Public Class DFConstants
Public Class Constants
    Public Class Wrapper
        Public Const ROOT As String = "Root"
        Public Const DATA As String = "Data"
    End Class

    Public Class Data
        Public Const NAME As String = "data"
    End Class

    Public Class Submission
        Public Const NAME As String = "row"
        Public Const RECORDID As String = "recordid"
        Public Const RECORDINDEX As String = "__Record_Index__"
        Public Const TYPE As String = "type"
        Public Const GROUP As String = "GROUP"
        Public Const IMAGE As String = "PICTURE"
    End Class
End Class
End Class
