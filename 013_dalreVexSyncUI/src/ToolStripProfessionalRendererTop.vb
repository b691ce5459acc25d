''' <summary>
''' Adds a bottom separator line for tool strips docked at the top.
''' </summary>
Public Class ToolStripProfessionalRendererTop
    Inherits ToolStripProfessionalRenderer

    Protected Overrides Sub OnRenderToolStripBorder(e As System.Windows.Forms.ToolStripRenderEventArgs)
        MyBase.OnRenderToolStripBorder(e)
        ' Drawn after the base border so the line is not painted over.
        e.Graphics.DrawLine(New Pen(SystemColors.ControlDark, 1), New Point(0, e.ToolStrip.Height - 1), New Point(e.ToolStrip.Width, e.ToolStrip.Height - 1))
    End Sub

End Class
