' Stand-in for the chart control's elements (System.Windows.Forms.DataVisualization.Charting): titles,
' legends, chart areas, axes and their collections. Only the members the program calls; looks are
' stored here and drawn by Chart.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = String.Empty
    End Class

    ''' <summary>
    ''' Elements by position or by name; adding, inserting or clearing repaints the owning chart.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Implements IEnumerable(Of T)

        Protected ReadOnly moChart As Chart
        Private ReadOnly moItems As New List(Of T)

        Friend Sub New(ByVal Owner As Chart)
            moChart = Owner
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As T
            Get
                Return moItems(Index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Name As String) As T
            Get
                For Each loItem As T In moItems
                    If loItem.Name = Name Then Return loItem
                Next
                Throw New ArgumentException("A chart element with the name '" & Name & "' could not be found in the '" & Me.GetType().Name & "'.")
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return moItems.Count
            End Get
        End Property

        Friend Function IndexOf(ByVal Item As T) As Integer
            Return moItems.IndexOf(Item)
        End Function

        Public Sub Add(ByVal Item As T)
            Insert(moItems.Count, Item)
        End Sub

        ''' <summary>
        ''' Names are not checked here. An element with an empty name keeps that name, and one whose
        ''' name is already in the collection is added beside it. The charting library instead gives
        ''' an unnamed element a generated unique name and throws an ArgumentException for a
        ''' duplicate.
        ''' </summary>
        Public Sub Insert(ByVal Index As Integer, ByVal Item As T)
            moItems.Insert(Index, Item)
            Dim loSeries As Series = TryCast(Item, Series)
            If loSeries IsNot Nothing Then loSeries.moChart = moChart
            moChart.Invalidate()
        End Sub

        Public Sub Clear()
            moItems.Clear()
            moChart.Invalidate()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return moItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return moItems.GetEnumerator()
        End Function
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Friend Sub New(ByVal Owner As Chart)
            MyBase.New(Owner)
        End Sub

        Public Overloads Function Add(ByVal Name As String) As Series
            Dim loSeries As New Series(Name)
            Add(loSeries)
            Return loSeries
        End Function
    End Class

    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)

        Friend Sub New(ByVal Owner As Chart)
            MyBase.New(Owner)
        End Sub

        ''' <summary>
        ''' Adds a title showing the given text.
        ''' </summary>
        Public Overloads Function Add(ByVal Text As String) As Title
            Dim loTitle As New Title(Text)
            Add(loTitle)
            Return loTitle
        End Function
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)

        Friend Sub New(ByVal Owner As Chart)
            MyBase.New(Owner)
        End Sub
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)

        Friend Sub New(ByVal Owner As Chart)
            MyBase.New(Owner)
        End Sub
    End Class

    Public Class Title
        Inherits ChartNamedElement

        Public Property Text As String = String.Empty
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Docking As Docking = Docking.Top
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.0!)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Text As String)
            Me.Text = Text
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement

        Public Property Enabled As Boolean = True
        Public Property BackColor As Color = Color.Empty
        Public Property LegendItemOrder As LegendItemOrder = LegendItemOrder.Auto
    End Class

    Public Class LegendItem
        Inherits ChartNamedElement
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public Property BackColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Axis
        ''' <summary>
        ''' Distance between labels and grid lines; 0 picks one automatically.
        ''' </summary>
        Public Property Interval As Double = 0
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property Title As String = String.Empty
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
    End Class

    Public Class BorderSkin
        Public Property BackColor As Color = Color.Gray
        Public Property SkinStyle As BorderSkinStyle = BorderSkinStyle.None
    End Class

End Namespace
