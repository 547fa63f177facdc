''' <summary>
''' Draws a frame on the given Graphics, sized from the group box, entirely within the constructor;
''' the object keeps no state.
''' </summary>
Public Class C_PaintGroupBox

    Sub New(gfx As Graphics, ByRef grpBox As GroupBox, Optional doTransparent As Boolean = False)

        Const MakeTrue As Boolean = True

        Dim pen1, pen2 As Pen
        ' True gives RosyBrown pens, otherwise black.
        Select Case doTransparent
            Case MakeTrue
                pen1 = New Pen(Brushes.RosyBrown, 4)
                pen2 = New Pen(Brushes.RosyBrown, 2)
            Case Else
                pen1 = New Pen(Brushes.Black, 4)
                pen2 = New Pen(Brushes.Black, 2)
        End Select

        ' The frame's top edge is at y = 10. Only the left edge uses the thicker 4-pixel pen.
        gfx.DrawLine(pen1, 0, 10, 0, grpBox.Height - 2)
        gfx.DrawLine(pen2, 0, 10, grpBox.Width, 10)
        ' Width - 1 keeps this edge visible, e.g. x = 199 for a 200-pixel box.
        gfx.DrawLine(pen2, grpBox.Width - 1, 10, grpBox.Width - 1, grpBox.Height - 2)
        gfx.DrawLine(pen2, 0, grpBox.Height - 2, grpBox.Width, grpBox.Height - 2)

        ' Only the pens are disposed; gfx stays with the caller.
        pen1.Dispose()
        pen2.Dispose()

    End Sub

End Class
