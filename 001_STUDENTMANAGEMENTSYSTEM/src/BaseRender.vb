''' <summary>
''' The renderer of MainForm's tool strip: the professional look, with the strip's background
''' filled in its own BackColor, which ToolStrip_Background sets.
''' </summary>
Public Class BaseRender
    Inherits ToolStripProfessionalRenderer

    ''' <summary>Gives the strip the white background of the main screen.</summary>
    Public Sub ToolStrip_Background(ByVal ts As ToolStrip)
        ts.BackColor = Color.White
        ts.Invalidate()
    End Sub

    Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
        Using b As New SolidBrush(e.ToolStrip.BackColor)
            e.Graphics.FillRectangle(b, e.AffectedBounds)
        End Using
    End Sub
End Class
