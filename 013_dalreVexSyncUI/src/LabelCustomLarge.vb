Public Class LabelCustomLarge
  Inherits LabelCustom

  Public Sub New()
    MyBase.New()
    ' A heading label: the same face one and a half times the size, in bold.
    Me.Font = New Font(Me.Font.FontFamily, Me.Font.Size * 1.5F, FontStyle.Bold)
  End Sub

  Protected Overrides Sub Dispose(disposing As Boolean)
    ' Any exception from clearing Font is ignored, so base disposal always runs.
    Try
      Me.Font = Nothing
    Catch ex As Exception

    End Try

    MyBase.Dispose(disposing)
  End Sub

End Class
