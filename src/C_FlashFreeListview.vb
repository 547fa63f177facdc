''' <summary>
''' ListView with double buffering switched on to stop flicker.
''' </summary>
Public Class C_FlashFreeListview
    Inherits ListView

    Public Sub New()
        DoubleBuffered = True
    End Sub
End Class
