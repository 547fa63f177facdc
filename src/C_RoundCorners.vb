' Clips a form or control to a rounded rectangle. It traces the outline as a GraphicsPath of four
' corner arcs, and GraphicsPath joins each arc to the next edge line automatically. The result
' becomes the Region.
Imports System.Drawing.Drawing2D

Public Class C_RoundCorners
    Public Sub RoundCornersForm(ByVal Form As Form, Optional ByVal Radius As Integer = 20)

        Form.FormBorderStyle = FormBorderStyle.None

        Dim oGraphicPath As New GraphicsPath
        oGraphicPath.StartFigure()
        ' The arc's bounding square is Radius wide, so with the default 20 the visible curve has a
        ' 10-pixel radius.
        oGraphicPath.AddArc(New Rectangle(0, 0, Radius, Radius), 180, 90)
        oGraphicPath.AddLine(Radius, 0, Form.Width - Radius, 0)
        oGraphicPath.AddArc(New Rectangle(Form.Width - Radius, 0, Radius, Radius), -90, 90)
        oGraphicPath.AddLine(Form.Width, Radius, Form.Width, Form.Height - Radius)
        oGraphicPath.AddArc(New Rectangle(Form.Width - Radius, Form.Height - Radius, _
            Radius, Radius), 0, 90)
        oGraphicPath.AddLine(Form.Width - Radius, Form.Height, Radius, _
            Form.Height)
        oGraphicPath.AddArc(New Rectangle(0, Form.Height - Radius, Radius, Radius), 90, 90)
        oGraphicPath.CloseFigure()
        ' The path uses the size at call time, so this must be rerun after a resize.
        Form.Region = New Region(oGraphicPath)
    End Sub

    Public Sub RoundCornersControl(ByVal Control As Control, Optional ByVal Radius As Integer = 5)


        Dim oGraphicPath As New GraphicsPath
        oGraphicPath.StartFigure()
        oGraphicPath.AddArc(New Rectangle(0, 0, Radius, Radius), 180, 90)
        oGraphicPath.AddLine(Radius, 0, Control.Width - Radius, 0)
        oGraphicPath.AddArc(New Rectangle(Control.Width - Radius, 0, Radius, Radius), -90, 90)
        oGraphicPath.AddLine(Control.Width, Radius, Control.Width, Control.Height - Radius)
        ' The bottom corners use larger squares: with the default 5, bottom-right is 10 wide and
        ' bottom-left 8.
        Dim CornerSize = Radius + 5
        oGraphicPath.AddArc(New Rectangle(Control.Width - CornerSize, Control.Height - CornerSize, _
            CornerSize, CornerSize), 0, 90)
        oGraphicPath.AddLine(Control.Width - CornerSize, Control.Height, CornerSize, _
            Control.Height)
        CornerSize = Radius + 3
        oGraphicPath.AddArc(New Rectangle(0, Control.Height - CornerSize, CornerSize, CornerSize), 90, 90)
        oGraphicPath.CloseFigure()
        Control.Region = New Region(oGraphicPath)
    End Sub
End Class
