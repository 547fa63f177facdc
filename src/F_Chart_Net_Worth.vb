' Shows the saved net worth history plus the current value as a column chart in its own window,
' with print, preview and copy commands. The caller sets NowValue and Title and calls
' SetSubtotals, which fills two parallel label and amount arrays. The Shown handler then binds
' those arrays to a single series and styles the chart. The window's position, size and state are
' read from LocalINIValues when shown and written back on closing, so the chart reopens where it
' was left.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class F_Chart_Net_Worth
    ''' <summary>
    ''' Left empty, no caption title is added in Shown.
    ''' </summary>
    Dim mtTitle As String = String.Empty
    Dim mtSeriesName As String = "Net Worth"
    Dim mcNowValue As Decimal = 0
    ''' <summary>
    ''' Parallel arrays: the label at index i belongs to the amount at index i. Both start empty and
    ''' only grow.
    ''' </summary>
    Dim xValues() As String = New String() {}
    Dim yValues() As Decimal = New Decimal() {}
    Private Sub F_Chart_Net_Worth_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window state is always recorded, but the bounds only when the window is not
        ' maximized, so a maximized window keeps the last normal bounds for next time.
        With LocalINIValues
            .chtNWWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                ' A minimized window does not report its normal bounds, so it is restored before
                ' they are read. It is saved as Normal, so it reopens visible rather than
                ' minimized.
                If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
                .chtNWWindowState = FormWindowState.Normal
                .chtNWTop = Me.Top
                .chtNWLeft = Me.Left
                .chtNWHeight = Me.Height
                .chtNWWidth = Me.Width
            End If
            .WriteINI()
        End With
    End Sub
    Private Sub F_Chart_Net_Worth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub F_Chart_Net_Worth_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        With LocalINIValues
            ' All four values at -1 mean no bounds have been saved yet, so the window is centred
            ' at its designer size.
            If .chtNWTop = -1 AndAlso .chtNWLeft = -1 AndAlso .chtNWHeight = -1 AndAlso .chtNWWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .chtNWHeight
                Me.Width = .chtNWWidth
                ' A negative top or left, as for a window left partly off the left edge of the
                ' screen, recentres it in the normal state; the saved size is still applied.
                If .chtNWTop < 0 OrElse .chtNWLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .chtNWTop
                    Me.Left = .chtNWLeft
                    ' Only Normal or Maximized can arrive here, because FormClosing saves no other
                    ' state.
                    Me.WindowState = .chtNWWindowState
                End If
            End If
        End With
        ' The data arrays are bound here, so NowValue, SetSubtotals and Title must be set before the
        ' form is shown.
        With chtNetWorth
            .Series.Add(mtSeriesName)
            ' DataBindXY pairs the arrays element by element, so they must be the same length.
            ' SetSubtotals keeps them equal by adding to both in each step.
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
            ' The text from C_ChartAd is added as a further title, after the caption if there is
            ' one.
            Dim loAd As New C_ChartAd
            .Titles.Add(loAd.TheAd)
            loAd = Nothing
            ' The single series is left out of the legend; each column is named by its axis label
            ' instead.
            .Series.Item(mtSeriesName).IsVisibleInLegend = False
            Dim loSb As New C_StringBuilder
            With .ChartAreas(0).AxisX
                ' An interval of 1 labels every column, rather than letting the axis skip labels
                ' when there are many updates.
                .Interval = 1
                .LineColor = Color.Black
                .LineWidth = 1
                .Title = " "
                .MajorGrid.LineWidth = 1
            End With
            With .ChartAreas(0).AxisY
                .LineColor = Color.Black
                .LineWidth = 1
                .Title = "Net Worth"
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
        With chtNetWorth
            ' PageSetup shows the page setup dialog first, so the preview uses the page the user
            ' chose.
            .Printing.PageSetup()
            .Printing.PrintPreview()
            .Focus()
        End With
    End Sub
    Private Sub tspMenu_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        With chtNetWorth
            .Printing.PageSetup()
            ' Passing True shows the print dialog before printing.
            .Printing.Print(True)
            .Focus()
        End With
    End Sub
    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        Dim loCopy As New C_CopyChart(chtNetWorth)
    End Sub
    ''' <summary>
    ''' The balance sheet's net worth now; SetSubtotals charts it after the history.
    ''' </summary>
    Public WriteOnly Property NowValue() As Decimal
        Set(ByVal Value As Decimal)
            mcNowValue = Value
        End Set
    End Property
    ''' <summary>
    ''' One column per saved net worth update, oldest first, then one for NowValue. Clearing removes
    ''' the designer series and any titles.
    ''' </summary>
    Public Sub SetSubtotals()
        ' xValues and yValues are not reset here, so each call appends after whatever earlier
        ' calls added.
        Dim loArray As New C_Arrays
        Dim loHistory As New C_NetWorthUpdates(gtApp_NetWorth_History_Path)
        With chtNetWorth
            .Series.Clear()
            .Titles.Clear()
        End With
        ' The sort dates are yyyyMMdd, so ordering them as text orders the updates by date.
        For Each loUpdate As C_NetWorthUpdate In loHistory.Items.OrderBy(Function(x As C_NetWorthUpdate) x.UpdateDateSortDate)
            ' Labels use the current culture's short date format. The column order comes from the
            ' sort date, not from these labels.
            loArray.AddStringToArray(xValues, loUpdate.UpdateDate.ToShortDateString)
            loArray.AddDecimalToArray(yValues, loUpdate.NetWorth)
        Next
        ' The current value is always the last column, and with no saved updates it is the only
        ' one. For example, three updates give four columns: three dates, then Now.
        loArray.AddStringToArray(xValues, "Now")
        loArray.AddDecimalToArray(yValues, mcNowValue)
    End Sub
    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            mtTitle = Value
        End Set
    End Property
End Class
