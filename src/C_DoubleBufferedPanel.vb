''' <summary>
''' Panel that does all its own painting, double-buffered and redrawn on every resize, to cut
''' flicker.
''' </summary>
Public Class C_DoubleBufferedPanel
    Inherits Panel

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint, True) 'don't erase background
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

End Class
