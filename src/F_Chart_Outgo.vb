Imports System.Windows.Forms.DataVisualization.Charting

Public Class F_Chart_Outgo
    Dim meChartType As ChartValues = ChartValues.Numbers
    Dim mtTitle As String = String.Empty
    Dim mtSeriesName As String = "Row Totals"
    Dim xValues() As String = New String() {}
    Dim yValues() As Decimal = New Decimal() {}
    ''' <summary>
    ''' Saves the window placement to the INI file. When maximized, only the state is stored, so the
    ''' last normal bounds are kept for the next restore.
    ''' </summary>
    Private Sub F_Chart_Outgo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .ChOGoWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
                .ChOGoWindowState = FormWindowState.Normal
                .ChOGoTop = Me.Top
                .ChOGoLeft = Me.Left
                .ChOGoHeight = Me.Height
                .ChOGoWidth = Me.Width
            End If
            .WriteINI()
        End With
    End Sub
    Private Sub F_Chart_Outgo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub F_Chart_Outgo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        With LocalINIValues
            ' All four values at -1 means no placement was ever saved.
            If .ChOGoTop = -1 AndAlso .ChOGoLeft = -1 AndAlso .ChOGoHeight = -1 AndAlso .ChOGoWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .ChOGoHeight
                Me.Width = .ChOGoWidth
                If .ChOGoTop < 0 OrElse .ChOGoLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .ChOGoTop
                    Me.Left = .ChOGoLeft
                    Me.WindowState = .ChOGoWindowState
                End If
            End If
        End With
        ' The data arrays are bound here, so ChartType, SetSubtotals and Title must be set before
        ' the form is shown.
        With chtOutgo
            .Series.Add(mtSeriesName)
            .Series.Item(mtSeriesName).Points.DataBindXY(xValues, yValues)
            With .Series.Item(mtSeriesName)
                .ChartType = SeriesChartType.Pie
                .BorderWidth = 1
                .BorderColor = Color.DarkBlue
                ' Each slice is labelled with its amount or its share of the whole; the legend
                ' names the slices.
                Select Case meChartType
                    Case ChartValues.Percent
                        .Label = "#PERCENT{P1}"
                    Case Else
                        .Label = "#VAL{N2}"
                End Select
                .LegendText = "#VALX"
                .Item("PieLabelStyle") = "Outside"
            End With
            If mtTitle.Length > 0 Then
                With .Titles.Add(mtTitle)
                    .ForeColor = Color.Black
                    .BackColor = Color.Transparent
                    .Font = New Font("Helvetica", 14, FontStyle.Regular)
                    .BorderColor = Color.Transparent
                End With
            End If
            Dim loAd As New C_ChartAd
            .Titles.Add(loAd.TheAd)
            loAd = Nothing
            .Legends(0).Enabled = True
            .Legends(0).BackColor = Color.Transparent
            With .ChartAreas(0)
                .BackColor = Color.Transparent
            End With
        End With
    End Sub
    Private Sub tspMenu_Preview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        With chtOutgo
            .Printing.PageSetup()
            .Printing.PrintPreview()
            .Focus()
        End With
    End Sub
    Private Sub tspMenu_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        With chtOutgo
            .Printing.PageSetup()
            .Printing.Print(True)
            .Focus()
        End With
    End Sub
    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        Dim loCopy As New C_CopyChart(chtOutgo)
    End Sub
    ''' <summary>
    ''' Numbers labels each slice with its amount, Percent with its share of the pie.
    ''' </summary>
    Public WriteOnly Property ChartType() As ChartValues
        Set(ByVal Value As ChartValues)
            meChartType = Value
        End Set
    End Property
    ''' <summary>
    ''' The row totals of the projection, one slice each. A pie shows the parts of a whole, so a
    ''' total of zero or less gets no slice (Remaining is 0 for the outgo-only charts). Available is
    ''' the whole the other totals share, not a slice of it. Available is
    ''' the whole the other totals divide, not a slice of it.
    ''' </summary>
    Public Sub SetSubtotals(ByVal Available As Decimal, ByVal SpendingMoney As Decimal, ByVal Bills As Decimal,
                            ByVal CreditCards As Decimal, ByVal SpecialFocus As Decimal, ByVal Savings As Decimal,
                            ByVal Remaining As Decimal)
        Dim loArray As New C_Arrays
        Dim ltNames() As String = New String() {"Expected to be available", gtSpendingMoneyName & " set asides",
                                                "Bill payments", "Credit card payments", "Sinking fund set asides",
                                                "Saving set asides", "Net cashflow"}
        Dim lcTotals() As Decimal = New Decimal() {Available, SpendingMoney, Bills, CreditCards, SpecialFocus, Savings, Remaining}
        With chtOutgo
            .Series.Clear()
            .Titles.Clear()
        End With
        For i As Integer = 1 To lcTotals.GetUpperBound(0)
            If lcTotals(i) > 0 Then
                loArray.AddStringToArray(xValues, ltNames(i))
                loArray.AddDecimalToArray(yValues, lcTotals(i))
            End If
        Next
    End Sub
    ''' <summary>
    ''' An empty title adds no heading.
    ''' </summary>
    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            mtTitle = Value
        End Set
    End Property
End Class
