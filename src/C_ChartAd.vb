''' <summary>
''' Builds a chart caption that credits the program and hands it out as a Title docked at the bottom
''' of the chart. The text is fixed in the constructor: three line breaks, then the credit in
''' parentheses. Each read of TheAd creates a new Title, so several charts can each add their own.
''' </summary>
Public Class C_ChartAd

    Private mtTheAd As String = String.Empty

    Public Sub New()
        Dim SBuilder As New C_StringBuilder
        SBuilder.AppendString(vbCrLf)
        SBuilder.AppendString(vbCrLf)
        SBuilder.AppendString(vbCrLf)
        SBuilder.AppendString("(")
        SBuilder.AppendString("Created with ")
        SBuilder.AppendString("You Need A Cash Plan")
        SBuilder.AppendString(")")
        mtTheAd = SBuilder.FullText
    End Sub

    Public ReadOnly Property TheAd() As System.Windows.Forms.DataVisualization.Charting.Title
        Get
            Return New System.Windows.Forms.DataVisualization.Charting.Title With {.Text = mtTheAd, _
                                                                                   .Alignment = ContentAlignment.BottomCenter, _
                                                                                   .Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom}
        End Get
    End Property

End Class
