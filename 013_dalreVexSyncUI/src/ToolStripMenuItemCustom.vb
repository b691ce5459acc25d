''' <summary>
''' A ToolStripMenuItem that clears Font, ignoring any exception, before the base Dispose runs.
''' </summary>
Public Class ToolStripMenuItemCustom
  Inherits ToolStripMenuItem

  Protected Overrides Sub Dispose(disposing As Boolean)
    Try
      Me.Font = Nothing
    Catch ex As Exception

    End Try

    MyBase.Dispose(disposing)
  End Sub

End Class
