''' <summary>
''' A ConstraintException raised while loading a file, with the row errors of the table that broke it added
''' to the message.
''' </summary>
Public Class DetailedConstraintException
    Inherits System.Data.ConstraintException

    Public Sub New(ByVal Message As String, ByVal Table As DataTable, ByVal InnerException As Exception)
        MyBase.New(Message & ": " & String.Join("; ", Table.GetErrors().Select(Function(r) r.RowError)), InnerException)
    End Sub
End Class
