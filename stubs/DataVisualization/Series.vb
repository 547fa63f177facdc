' Stand-in for the chart control's series and data points (System.Windows.Forms.DataVisualization.Charting):
' only the members the program calls. A test reads a point as Series(i).Points(j).YValues(0) and
' .AxisLabel (string X values become axis labels).
Imports System.Text.RegularExpressions

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Series
        Inherits ChartNamedElement

        Friend moChart As Chart
        Private ReadOnly moCustomProperties As New Dictionary(Of String, String)

        Public Property ChartArea As String = String.Empty
        Public Property Legend As String = String.Empty
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property BorderWidth As Integer = 1
        Public Property BorderColor As Color = Color.Empty
        Public Property IsValueShownAsLabel As Boolean = False
        Public Property IsVisibleInLegend As Boolean = True
        ''' <summary>
        ''' Text drawn at each point; may hold #VAL, #VALX and #PERCENT with a format in braces.
        ''' </summary>
        Public Property Label As String = String.Empty
        ''' <summary>
        ''' Legend text, empty for the series name; a pie has one legend entry per point.
        ''' </summary>
        Public Property LegendText As String = String.Empty
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Sub New(ByVal Name As String)
            Me.New()
            Me.Name = Name
        End Sub

        ''' <summary>
        ''' Custom properties by name, such as "StackedGroupName" and "PieLabelStyle"; empty when unset.
        ''' </summary>
        Default Public Property Item(ByVal Name As String) As String
            Get
                Dim ltValue As String = String.Empty
                moCustomProperties.TryGetValue(Name, ltValue)
                Return ltValue
            End Get
            Set(ByVal value As String)
                moCustomProperties(Name) = value
                If moChart IsNot Nothing Then moChart.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Replaces the keywords #VALX, #VAL and #PERCENT (each optionally followed by {format}) with
        ''' the point's values.
        ''' </summary>
        Friend Function FormatText(ByVal Text As String, ByVal Point As DataPoint) As String
            Return Regex.Replace(Text, "#(VALX|VAL|PERCENT)(\{([^}]*)\})?",
                Function(m As Match) As String
                    Dim ltFormat As String = m.Groups(3).Value
                    Select Case m.Groups(1).Value
                        Case "VALX"
                            If Point.AxisLabel.Length > 0 Then Return Point.AxisLabel
                            Return Point.XValue.ToString(ltFormat)
                        Case "VAL"
                            Return Point.YValues(0).ToString(ltFormat)
                        Case Else
                            Dim lnTotal As Double = 0
                            For Each loPoint As DataPoint In Points
                                lnTotal += Math.Abs(loPoint.YValues(0))
                            Next
                            If ltFormat.Length = 0 Then ltFormat = "P"
                            Return If(lnTotal = 0, 0.0, Point.YValues(0) / lnTotal).ToString(ltFormat)
                    End Select
                End Function)
        End Function
    End Class

    Public Class DataPoint
        Public Property XValue As Double = 0
        Public Property YValues As Double() = New Double() {0}
        Public Property AxisLabel As String = String.Empty
    End Class

    Public Class DataPointCollection
        Implements IEnumerable(Of DataPoint)

        Private ReadOnly moSeries As Series
        Private ReadOnly moPoints As New List(Of DataPoint)

        Friend Sub New(ByVal Owner As Series)
            moSeries = Owner
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As DataPoint
            Get
                Return moPoints(Index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return moPoints.Count
            End Get
        End Property

        ''' <summary>
        ''' Replaces the points with one per X value. String X values become the points' axis labels
        ''' (XValue stays 0 and the points are placed by position); others become XValue.
        ''' </summary>
        Public Sub DataBindXY(ByVal xValue As IEnumerable, ByVal ParamArray yValues As IEnumerable())
            moPoints.Clear()
            Dim laY As New List(Of IEnumerator)
            For Each loY As IEnumerable In yValues
                laY.Add(loY.GetEnumerator())
            Next
            For Each loX As Object In xValue
                Dim loPoint As New DataPoint
                If TypeOf loX Is String Then
                    loPoint.AxisLabel = CStr(loX)
                Else
                    loPoint.XValue = Convert.ToDouble(loX)
                End If
                Dim lnY(laY.Count - 1) As Double
                For i As Integer = 0 To laY.Count - 1
                    laY(i).MoveNext()
                    lnY(i) = Convert.ToDouble(laY(i).Current)
                Next
                loPoint.YValues = lnY
                moPoints.Add(loPoint)
            Next
            If moSeries.moChart IsNot Nothing Then moSeries.moChart.Invalidate()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of DataPoint) Implements IEnumerable(Of DataPoint).GetEnumerator
            Return moPoints.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return moPoints.GetEnumerator()
        End Function
    End Class

End Namespace
