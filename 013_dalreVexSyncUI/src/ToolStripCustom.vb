''' <summary>
''' A white tool strip with its grip hidden, plus three subclasses that turn off rounded renderer
''' edges. The Bottom and Top variants first install their own renderer types. Each class's Dispose
''' clears Font, ignores any error, then calls the base Dispose.
''' </summary>
Public Class ToolStripCustom
  Inherits ToolStrip

  Public Sub New()
    MyBase.New()
    Me.BackColor = Color.White
    Me.GripStyle = ToolStripGripStyle.Hidden
  End Sub

  Protected Overrides Sub Dispose(disposing As Boolean)
    Try
      Me.Font = Nothing
    Catch ex As Exception

    End Try

    MyBase.Dispose(disposing)
  End Sub
End Class

Public Class ToolStripCustomNoBorder
  Inherits ToolStripCustom

  Public Sub New()
    MyBase.New()
    ' Assumes the inherited default Renderer is a ToolStripProfessionalRenderer; if it is not,
    ' TryCast returns Nothing and setting RoundedEdges throws.
    TryCast(Renderer, ToolStripProfessionalRenderer).RoundedEdges = False
  End Sub

  Protected Overrides Sub Dispose(disposing As Boolean)
    Try
      Me.Font = Nothing
    Catch ex As Exception

    End Try

    MyBase.Dispose(disposing)
  End Sub
End Class

Public Class ToolStripCustomBottom
  Inherits ToolStripCustom

  Public Sub New()
    MyBase.New()
    ' The renderer is replaced before RoundedEdges is set, so the setting applies to the new
    ' renderer and not to the discarded default one.
    Renderer = New ToolStripProfessionalRendererBottom
    TryCast(Renderer, ToolStripProfessionalRenderer).RoundedEdges = False
  End Sub

  Protected Overrides Sub Dispose(disposing As Boolean)
    Try
      Me.Font = Nothing
    Catch ex As Exception

    End Try

    MyBase.Dispose(disposing)
  End Sub
End Class

Public Class ToolStripCustomTop
  Inherits ToolStripCustom

  Public Sub New()
    MyBase.New()
    Renderer = New ToolStripProfessionalRendererTop
    TryCast(Renderer, ToolStripProfessionalRenderer).RoundedEdges = False
  End Sub

  Protected Overrides Sub Dispose(disposing As Boolean)
    Try
      Me.Font = Nothing
    Catch ex As Exception

    End Try

    MyBase.Dispose(disposing)
  End Sub
End Class
