' Charts one projection row, the spending money set-asides, as columns against the projection's
' dates, in a window with print, preview and copy commands. SetSubtotals reads the dates and the
' row's cell text into parallel label and amount arrays. The Shown handler later binds those
' arrays to one column series, so SetSubtotals and Title must be set before the form is shown.
' Window position, size and state are restored from LocalINIValues on showing and saved back on
' closing.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class F_Chart_Spending_Money
    ''' <summary>
    ''' Left empty, no caption title is added in Shown.
    ''' </summary>
    Dim mtTitle As String = String.Empty
    Dim mtSeriesName As String = "Set Asides"
    ''' <summary>
    ''' Parallel arrays: the label at index i belongs to the amount at index i.
    ''' </summary>
    Dim xValues() As String = New String() {}
    Dim yValues() As Decimal = New Decimal() {}
    Private Sub F_Chart_Spending_Money_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .chtSMWindowState = Me.WindowState
            ' Bounds are saved only for a non-maximized window, and a minimized one is restored
            ' first, so it reopens in the normal state.
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
                .chtSMWindowState = FormWindowState.Normal
                .chtSMTop = Me.Top
                .chtSMLeft = Me.Left
                .chtSMHeight = Me.Height
                .chtSMWidth = Me.Width
            End If
            .WriteINI()
        End With
    End Sub
    Private Sub F_Chart_Spending_Money_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub F_Chart_Spending_Money_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        With LocalINIValues
            ' All four at -1 means nothing has been saved yet, so the window is centred at its
            ' designer size.
            If .chtSMTop = -1 AndAlso .chtSMLeft = -1 AndAlso .chtSMHeight = -1 AndAlso .chtSMWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .chtSMHeight
                Me.Width = .chtSMWidth
                ' A negative top or left recentres the window in the normal state, still at the
                ' saved size.
                If .chtSMTop < 0 OrElse .chtSMLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .chtSMTop
                    Me.Left = .chtSMLeft
                    Me.WindowState = .chtSMWindowState
                End If
            End If
        End With
        With chtSpendingMoney
            .Series.Add(mtSeriesName)
            ' DataBindXY pairs the arrays by index, so SetSubtotals must leave them the same
            ' length.
            .Series.Item(mtSeriesName).Points.DataBindXY(xValues, yValues)
            With .Series.Item(mtSeriesName)
                .ChartType = SeriesChartType.Column
                .BorderWidth = 1
                .BorderColor = Color.DarkBlue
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
            ' The single series is left out of the legend; the axis labels name the columns.
            .Series.Item(mtSeriesName).IsVisibleInLegend = False
            Dim loSb As New C_StringBuilder
            With .ChartAreas(0).AxisX
                ' An interval of 1 labels every date column, rather than letting the axis skip
                ' some.
                .Interval = 1
                .LineColor = Color.Black
                .LineWidth = 1
                .Title = " "
                .MajorGrid.LineWidth = 1
            End With
            With .ChartAreas(0).AxisY
                .LineColor = Color.Black
                .LineWidth = 1
                ' The axis title uses the spending money name held in gtSpendingMoneyName,
                ' matching the other texts that use it.
                .Title = gtSpendingMoneyName & " Set Asides"
                .MajorGrid.LineWidth = 1
                .MajorGrid.LineColor = Color.Black
            End With
            With .ChartAreas(0)
                .BackColor = Color.LightGray
                .BackGradientStyle = GradientStyle.LeftRight
            End With
        End With
    End Sub
    Private Sub tspMenu_Preview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        With chtSpendingMoney
            ' PageSetup shows the page setup dialog before the preview opens.
            .Printing.PageSetup()
            .Printing.PrintPreview()
            .Focus()
        End With
    End Sub
    Private Sub tspMenu_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        With chtSpendingMoney
            .Printing.PageSetup()
            ' Passing True shows the print dialog before printing.
            .Printing.Print(True)
            .Focus()
        End With
    End Sub
    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        Dim loCopy As New C_CopyChart(chtSpendingMoney)
    End Sub
    ''' <summary>
    ''' Row is the projection's set-aside row of the spending money. Only Dates indexes 1 through
    ''' UBound-2 are charted, and subitem i must hold the amount for date i.
    ''' </summary>
    Public Sub SetSubtotals(ByVal Row As ListViewItem, ByVal Dates As C_Projection_Dates)
        ' xValues and yValues are not reset here, so a second call appends another set of columns.
        Dim loArray As New C_Arrays
        With chtSpendingMoney
            .Series.Clear()
            .Titles.Clear()
        End With
        Dim loStr As New C_StringMethods
        ' For example, with Dates.UBound of 14 the loop charts indexes 1 to 12, giving twelve
        ' columns. With a UBound below 3 it does not run, and the chart has no columns.
        For i As Integer = 1 To Dates.UBound - 2
            loArray.AddStringToArray(xValues, Dates.Item(i, False).ToShortDateString)
            ' Subitem 0 of a ListViewItem is the item's own Text, so the amounts start at subitem
            ' 1, matching date index 1.
            loArray.AddDecimalToArray(yValues, loStr.DecimalFromText(Row.SubItems(i).Text))
        Next
    End Sub
    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            mtTitle = Value
        End Set
    End Property
End Class
