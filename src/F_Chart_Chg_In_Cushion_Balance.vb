''' <summary>
''' Shows a column chart of one value per projection date, labelled "Change In Unallocated Balance",
''' and remembers the window's placement in LocalINIValues between sessions. A caller fills the
''' chart data with SetSubtotals and may set Title; both must happen before the form is shown,
''' because the Shown handler is what binds xValues and yValues to the series and adds the title.
''' The Shown handler restores the saved size and position, or centers the form, and FormClosing
''' saves them and writes the INI. Menu items preview, print or copy the chart, and Escape closes
''' the form.
''' </summary>
Public Class F_Chart_Chg_In_Cushion_Balance

    Dim moCustomLegend As New DataVisualization.Charting.LegendItem

    Dim mtTitle As String = String.Empty
    ''' <summary>
    ''' The same name is used to add the series in Shown and to look it up afterwards.
    ''' </summary>
    Dim mtSeriesName As String = "ChgInCushion"
    ''' <summary>
    ''' xValues and yValues are parallel arrays, so index i pairs a date label with its value; if
    ''' SetSubtotals is never called, they stay empty and the bound series has no points.
    ''' </summary>
    Dim xValues() As String = {}
    Dim yValues() As Decimal = {}

    Private Sub F_Chg_In_Cushion_Balance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            ' The state is saved first, so a maximized window is remembered as maximized but keeps
            ' the bounds saved earlier; a minimized window is restored to normal so the bounds
            ' saved are those of the normal window.
            .CICushBalWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                .CICushBalWindowState = FormWindowState.Normal
                .CICushBalTop = Me.Top
                .CICushBalLeft = Me.Left
                .CICushBalHeight = Me.Height
                .CICushBalWidth = Me.Width
            End If
            .WriteINI()
        End With

    End Sub

    Private Sub F_Chg_In_Cushion_Balance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub F_Chg_In_Cushion_Balance_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With LocalINIValues
            ' All four values at -1 mean no placement has been saved yet, so the form is only
            ' centered.
            If .CICushBalTop = -1 AndAlso _
               .CICushBalLeft = -1 AndAlso _
               .CICushBalHeight = -1 AndAlso _
               .CICushBalWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .CICushBalHeight
                Me.Width = .CICushBalWidth
                ' A negative top or left keeps the saved size but centers the form in the normal
                ' state instead of using the saved position.
                If .CICushBalTop < 0 OrElse _
                   .CICushBalLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .CICushBalTop
                    Me.Left = .CICushBalLeft
                    Me.WindowState = .CICushBalWindowState
                End If
            End If
        End With

        '-- Point the chart to the data --
        chtBottomLine.Series.Add(mtSeriesName)
        ' DataBindXY pairs the arrays by index, giving one column per date.
        chtBottomLine.Series(mtSeriesName).Points.DataBindXY(xValues, yValues)
        With chtBottomLine.Series(mtSeriesName)
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .BorderWidth = 1
            .BorderColor = Color.DarkBlue
        End With

        '-- format the title --
        If mtTitle.Length > 0 Then
            With chtBottomLine.Titles.Add(mtTitle)
                .ForeColor = Color.Black
                .BackColor = Color.Transparent
                .Font = New Font("Helvetica", 14, FontStyle.Regular)
                .BorderColor = Color.Transparent
            End With
        End If

        '-- add ID information (copyright, version, etc.) for the chart --
        Dim tcAd As New C_ChartAd
        ' The ad title is added after the optional user title, so it always comes second in the
        ' Titles collection.
        chtBottomLine.Titles.Add(tcAd.TheAd)
        tcAd = Nothing

        '-- hide legend --
        chtBottomLine.Series(mtSeriesName).IsVisibleInLegend = False
        Dim toStringBuilder As New C_StringBuilder

        '-- format X axis --
        With chtBottomLine.ChartAreas(0).AxisX
            ' An interval of 1 gives every date its own axis label.
            .Interval = 1
            .LineColor = Color.Black
            .LineWidth = 1
            .Title = " "
            .MajorGrid.LineWidth = 1
        End With

        '-- format Y axis --
        With chtBottomLine.ChartAreas(0).AxisY
            .LineColor = Color.Black
            .LineWidth = 1
            .Title = "Change In Unallocated Balance"
            .MajorGrid.LineWidth = 1
            .MajorGrid.LineColor = Color.Black
        End With

        '-- color of plot area --
        With chtBottomLine.ChartAreas(0)
            .BackColor = Color.LightGray
            .BackGradientStyle = DataVisualization.Charting.GradientStyle.LeftRight
        End With

    End Sub

    Private Sub tspMenu_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        ' The page setup dialog appears before the preview, so margins chosen there apply to it.
        chtBottomLine.Printing.PageSetup()
        chtBottomLine.Printing.PrintPreview()
        chtBottomLine.Focus()
    End Sub

    Private Sub tspMenu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        chtBottomLine.Printing.PageSetup()
        ' Passing True shows the print dialog before printing.
        chtBottomLine.Printing.Print(True)
        chtBottomLine.Focus()
    End Sub

    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        Dim toCopyChart As New C_CopyChart(chtBottomLine)

    End Sub

    Public Sub SetSubtotals(ByVal Values As ListViewItem, _
                            ByVal Dates As C_Projection_Dates)
        '-- ListViewItem column:
        'This is a projection (date) subtotal column
        '  column 2 will be the plan start balance
        '  column whatever-1 will be from summary tab 

        Dim toArrays As New C_Arrays
        With chtBottomLine
            ' Clearing leaves an empty chart for Shown to rebuild; xValues and yValues are not
            ' reset, so a second call appends more points.
            .Series.Clear()
            .Titles.Clear()

            Dim toString As New C_StringMethods
            ' Subitem index and date index both use tnLoop; for example, if Dates.UBound is 14,
            ' indexes 1 to 12 are read and 12 columns result.
            For tnLoop As Integer = 1 To (Dates.UBound - 2)
                '+1 because interval 0 is "blank", then 
                '-1 to remove leftmost & rightmost Summary compared with lvwProjSummary (see P_UpdateSummary3() )
                toArrays.AddStringToArray(xValues, Dates.Item(tnLoop, False).ToShortDateString)
                ' Each subitem's text is converted to a Decimal by DecimalFromText before it is
                ' stored.
                toArrays.AddDecimalToArray(yValues, toString.DecimalFromText(Values.SubItems(tnLoop).Text))
            Next tnLoop
        End With
    End Sub

    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            ' Shown only reads this value, so it must be set before the form is shown; an empty
            ' value means no title is added.
            mtTitle = Value
        End Set
    End Property

End Class
