''' <summary>
''' A tool strip label that clears its Font before base disposal and ignores any error.
''' </summary>
Public Class ToolStripLabelCustom
  Inherits ToolStripLabel

  Protected Overrides Sub Dispose(disposing As Boolean)
    Try
      Me.Font = Nothing
    Catch ex As Exception

    End Try

    MyBase.Dispose(disposing)
  End Sub
End Class
