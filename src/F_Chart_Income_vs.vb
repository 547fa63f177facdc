' Shows a stacked-column chart that compares income totals with outgo or expense totals for each
' projection date. The caller supplies date labels through SetDates, one ListView row per Income
' or Outgo property set, and a Title and yCaption, then shows the form. The Shown handler sums
' each row's value columns into one total per date, binds the two series and styles the chart.
' Window placement is read from LocalINIValues on Shown and written back on closing. SetDates and
' at least one Income row must come before Shown, because totals are built only there and sized
' from the first Income row.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class F_Chart_Income_vs
    Private moCustomLegend As New System.Windows.Forms.DataVisualization.Charting.LegendItem
    Private moIncomeRows As New List(Of ListViewItem)
    Private moOutgoRows As New List(Of ListViewItem)

    Private mtTitle As String = String.Empty
    Private mtYCaption As String = String.Empty

    ''' <summary>
    ''' X-axis date labels, one per date appended by SetDates. Their count should match the totals
    ''' arrays, since both are passed together to DataBindXY.
    ''' </summary>
    Private xValues() As String = New String() {}
    Private yValues() As Decimal = New Decimal() {}


    ''' <summary>
    ''' When the form is maximized, only the state is saved, so the stored bounds stay those of the
    ''' last normal window. A minimized window is set back to Normal first, so Top, Left, Height and
    ''' Width record normal bounds rather than minimized ones.
    ''' </summary>
    Private Sub F_Chart_Income_Vs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .ChIvOWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If

                .ChIvOWindowState = FormWindowState.Normal
                .ChIvOTop = Me.Top
                .ChIvOLeft = Me.Left
                .ChIvOHeight = Me.Height
                .ChIvOWidth = Me.Width
            End If
            .WriteINI()
        End With
    End Sub

    Private Sub F_Chart_Income_Vs_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub F_Chart_Income_Vs_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        With LocalINIValues
            ' All four values at -1 mean no placement has been saved, so the form is centred at
            ' its designer size. A negative Top or Left alone keeps the saved size but centres the
            ' form.
            If .ChIvOTop = -1 AndAlso .ChIvOLeft = -1 AndAlso .ChIvOHeight = -1 AndAlso .ChIvOWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .ChIvOHeight
                Me.Width = .ChIvOWidth
                If .ChIvOTop < 0 OrElse .ChIvOLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .ChIvOTop
                    Me.Left = .ChIvOLeft
                    Me.WindowState = .ChIvOWindowState
                End If
            End If
        End With

        ' Do the totals
        Dim laOutgoTotals(moIncomeRows(0).SubItems.Count - 2) As Integer
        Dim loConv As New C_StringMethods()
        Dim loRow As ListViewItem
        Dim lnColumn As Integer
        ' The totals array is sized from the first Income row, so there may be no Outgo rows.
        ' Subitem 0 holds the row label, and subitem n adds into total n-1.
        For lnRow As Integer = moOutgoRows.Count - 1 To 0 Step -1
            loRow = moOutgoRows(lnRow)
            For lnColumn = 1 To loRow.SubItems.Count - 1
                ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with ties going to
                ' the even one. For example, 2.5 becomes 2 and 3.5 becomes 4.
                laOutgoTotals(lnColumn - 1) += Convert.ToInt32(loConv.DecimalFromText(loRow.SubItems(lnColumn).Text))
            Next lnColumn
        Next lnRow

        Dim lsOutgoProfile As String
        ' A caption ending in "Outgo" names the series "Outgo"; any other caption names it
        ' "Expenses". This name appears in the legend.
        Select Case mtYCaption.EndsWith("Outgo")
            Case True
                lsOutgoProfile = "Outgo"
            Case False
                lsOutgoProfile = "Expenses"
        End Select

        ' Now keep, adding the first series of bars
        Dim loSeriesOutgoYears As New Series(lsOutgoProfile)
        loSeriesOutgoYears.IsValueShownAsLabel = False
        loSeriesOutgoYears.ChartType = SeriesChartType.StackedColumn
        loSeriesOutgoYears.BorderWidth = 1
        loSeriesOutgoYears.BorderColor = Color.DarkBlue
        loSeriesOutgoYears.Points.DataBindXY(xValues, laOutgoTotals)
        ' Each series gets a different stacked group name, so the two columns stand side by side
        ' at each date instead of stacking on top of each other.
        loSeriesOutgoYears("StackedGroupName") = lsOutgoProfile

        ' Do the totals
        Dim laIncomeTotals(moIncomeRows(0).SubItems.Count - 2) As Integer
        Dim loListItem As ListViewItem
        For lnRow As Integer = moIncomeRows.Count - 1 To 0 Step -1
            loListItem = moIncomeRows(lnRow)
            For lnColumn = 1 To loListItem.SubItems.Count - 1
                laIncomeTotals(lnColumn - 1) += Convert.ToInt32(loConv.DecimalFromText(loListItem.SubItems(lnColumn).Text))
            Next lnColumn
        Next lnRow

        Dim lsIncomeProfile As String = "Income"
        ' Now add the income series of bars
        Dim loSeriesIncomeYears As New Series(lsIncomeProfile)
        loSeriesIncomeYears.IsValueShownAsLabel = False
        loSeriesIncomeYears.ChartType = SeriesChartType.StackedColumn
        loSeriesIncomeYears.BorderWidth = 1
        loSeriesIncomeYears.BorderColor = Color.DarkBlue
        loSeriesIncomeYears.Points.DataBindXY(xValues, laIncomeTotals)
        loSeriesIncomeYears("StackedGroupName") = lsIncomeProfile

        With chtIncomevsOutgo
            ' Income is at index 0 and outgo at index 1. With ReversedSeriesOrder set below, the
            ' legend lists outgo first.
            .Series.Insert(0, loSeriesIncomeYears)
            .Series.Insert(1, loSeriesOutgoYears)

            If mtTitle.Length > 0 Then
                Dim loTitle As DataVisualization.Charting.Title = .Titles.Add(mtTitle)
                With loTitle
                    .ForeColor = Color.Black
                    .BackColor = Color.Transparent
                    .Font = New Font("Helvetica", 14, FontStyle.Regular)
                    .BorderColor = Color.Transparent
                End With
            End If

            Dim loChartAd As New C_ChartAd()
            ' The ad text is added as a further title after the optional main title.
            .Titles.Add(loChartAd.TheAd)
            loChartAd = Nothing

            .Legends(0).Enabled = True
            .Legends(0).BackColor = Color.Transparent
            .Legends(0).LegendItemOrder = LegendItemOrder.ReversedSeriesOrder
            Dim loSb As New C_StringBuilder
            With .ChartAreas(0).AxisX
                .Interval = 1
                .LineColor = Color.Black
                .LineWidth = 1
                .Title = " "
                .MajorGrid.LineWidth = 1
            End With
            With .ChartAreas(0).AxisY
                .LineColor = Color.Black
                .LineWidth = 1
                With loSb
                    .Clear()
                    .AppendString(mtYCaption)
                    .AppendString(ControlChars.NewLine)
                    .AppendString("for income expected after ")
                    ' The caption date is today's date when the form is shown, not a projection
                    ' date.
                    .AppendString(Now.ToShortDateString)
                End With
                .Title = loSb.FullText
                .MajorGrid.LineWidth = 1
                .MajorGrid.LineColor = Color.Black
            End With
            With .ChartAreas(0)
                .BackColor = Color.LightGray
                .BackGradientStyle = GradientStyle.LeftRight
            End With
        End With
    End Sub

    Private Sub tspMenu_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        With chtIncomevsOutgo
            ' The page setup dialog opens before every preview. The print handler does the same,
            ' and Print(True) then also shows the print dialog.
            .Printing.PageSetup()
            .Printing.PrintPreview()
            .Focus()
        End With
    End Sub

    Private Sub tspMenu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        With chtIncomevsOutgo
            .Printing.PageSetup()
            .Printing.Print(True)
            .Focus()
        End With
    End Sub

    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        ' Constructing C_CopyChart with the chart is the only step here; the object is not kept.
        Dim loCopyChart As New C_CopyChart(chtIncomevsOutgo)
    End Sub

    ''' <summary>
    ''' Clears series and titles so the chart starts empty. xValues itself is not cleared, so labels
    ''' from repeated calls accumulate. Dates 1 to UBound-2 are used: a UBound of 10 yields the
    ''' eight labels for indices 1 to 8.
    ''' </summary>
    Sub SetDates(ByVal Dates As C_Projection_Dates)
        Dim loArray As New C_Arrays
        With chtIncomevsOutgo
            .Series.Clear()
            .Titles.Clear()
            For lnDate As Integer = 1 To Dates.UBound - 2
                loArray.AddStringToArray(xValues, Dates.Item(lnDate, False).ToShortDateString)
            Next lnDate
        End With
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Each assignment appends one row rather than replacing earlier ones. Row order does not
    ''' change the totals.
    ''' </summary>
    WriteOnly Property Income() As ListViewItem
        Set(ByVal value As ListViewItem)
            moIncomeRows.Add(value)
        End Set
    End Property

    WriteOnly Property Outgo() As ListViewItem
        Set(ByVal value As ListViewItem)
            moOutgoRows.Add(value)
        End Set
    End Property

    WriteOnly Property Title() As String
        Set(ByVal value As String)
            mtTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Used as the first line of the Y-axis title, and its ending also picks the outgo series name.
    ''' </summary>
    WriteOnly Property yCaption() As String
        Set(ByVal value As String)
            mtYCaption = value
        End Set
    End Property
#End Region

End Class
