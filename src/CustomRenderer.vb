''' <summary>
''' Draws ToolStrips with the system look, but paints no border around them.
''' </summary>
Public Class CustomRenderer
    Inherits ToolStripSystemRenderer
    ''' <summary>
    ''' The body is empty and never calls MyBase, so no border is drawn.
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)

    End Sub
End Class
