''' <summary>
''' Paints the chart through its printing support onto a white bitmap of the chart's size, then puts
''' that image on the clipboard and tells the user.
''' </summary>
Public Class C_CopyChart
	Public Sub New(ByRef TheChart As DataVisualization.Charting.Chart)
        System.Windows.Forms.Clipboard.Clear()
	
        Dim bm As New Bitmap(TheChart.Width, TheChart.Height)
	
        Dim g As Graphics = Graphics.FromImage(bm)
	
        g.Clear(Color.White)
        TheChart.Printing.PrintPaint(g, New Rectangle(Point.Empty, TheChart.Size))
        g.Dispose()
	
        Windows.Forms.Clipboard.SetImage(bm)
        MsgBox("Chart copied to clipboard", MsgBoxStyle.OkOnly, "You Need A Cash Plan")
    End Sub
End Class
