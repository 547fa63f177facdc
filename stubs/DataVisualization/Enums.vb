' Stand-in for the chart control's enumerations (System.Windows.Forms.DataVisualization.Charting):
' only the values the program uses, plus each enumeration's default.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column
        StackedColumn
        Pie
    End Enum

    Public Enum ChartColorPalette
        None
        BrightPastel
        SeaGreen
    End Enum

    Public Enum GradientStyle
        None
        LeftRight
        DiagonalLeft
    End Enum

    Public Enum BorderSkinStyle
        None
        Raised
    End Enum

    Public Enum Docking
        Top
        Bottom
    End Enum

    Public Enum LegendItemOrder
        ' Auto lists stacked series in reverse, so the legend reads top-down like the stacks.
        Auto
        ReversedSeriesOrder
    End Enum

End Namespace
