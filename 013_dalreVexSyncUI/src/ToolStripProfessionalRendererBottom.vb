''' <summary>
''' Draws tool strips in the standard professional style, then adds a one-pixel dark line across the
''' top edge.
''' </summary>
Public Class ToolStripProfessionalRendererBottom
    Inherits ToolStripProfessionalRenderer

    Public Sub New()
    End Sub

    Public Sub BottomToolStripProfessionalRenderer()

    End Sub

    Protected Overrides Sub OnRenderToolStripBorder(e As System.Windows.Forms.ToolStripRenderEventArgs)
        MyBase.OnRenderToolStripBorder(e)
        ' The line is drawn after the base border so it lies on top, from x 0 to the strip's
        ' width.
        e.Graphics.DrawLine(New Pen(SystemColors.ControlDark, 1), New Point(0, 0), New Point(e.ToolStrip.Width, 0))
    End Sub

End Class
