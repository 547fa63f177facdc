' Draws income rows as a stacked-column chart on a form and saves the window's position and size
' between runs. SetDates must run before the form is shown, because it fills the shared date
' labels that every series binds to. Income is then assigned once per row, and Title is optional.
' The Shown handler restores the saved window geometry from LocalINIValues and builds one series
' per stored row, then adds the titles, legend and axis styling. FormClosing writes the geometry
' back, and the menu handlers print, preview or copy the finished chart.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class F_Chart_Income

    Private moCustomLegend As New LegendItem
    ''' <summary>
    ''' Rows gathered by the Income setter; subitem 0 of each row is the series name and the
    ''' remaining subitems are its values.
    ''' </summary>
    Private moIncomeRows As New List(Of ListViewItem)
    Private mtTitle As String = String.Empty
    ''' <summary>
    ''' X-axis date labels appended by SetDates; every series in Shown is bound against this same
    ''' array.
    ''' </summary>
    Private xValues As String() = New String() {}
    Private yValues As Decimal() = New Decimal() {}

    Private ar As New C_Arrays

    ''' <summary>
    ''' A maximized window saves only its state, so the last normal bounds stay in the INI; a
    ''' minimized window is restored to normal first so the real bounds are read, and it reopens
    ''' normal.
    ''' </summary>
    Private Sub F_Chart_Income_FormClosing(sender As Object, e As FormClosingEventArgs) _
        Handles Me.FormClosing
        With LocalINIValues
            .ChIncWindowState = Me.WindowState
            Select Case Me.WindowState
                Case FormWindowState.Maximized
                Case FormWindowState.Minimized
                    Me.WindowState = FormWindowState.Normal
                    .ChIncWindowState = FormWindowState.Normal
                    .ChIncTop = Me.Top
                    .ChIncLeft = Me.Left
                    .ChIncHeight = Me.Height
                    .ChIncWidth = Me.Width
                Case Else
                    .ChIncWindowState = FormWindowState.Normal
                    .ChIncTop = Me.Top
                    .ChIncLeft = Me.Left
                    .ChIncHeight = Me.Height
                    .ChIncWidth = Me.Width
            End Select
            .WriteINI()
        End With
    End Sub

    Private Sub F_Chart_Outgo_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Chart_Outgo_Shown(sender As Object, e As EventArgs) _
        Handles Me.Shown
        With LocalINIValues
            ' All four values at -1 means no geometry was ever saved; a negative Top or Left alone
            ' still applies the saved size but centers the form.
            If .ChIncTop = -1 AndAlso .ChIncLeft = -1 AndAlso .ChIncHeight = -1 AndAlso .ChIncWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .ChIncHeight
                Me.Width = .ChIncWidth
                If .ChIncTop < 0 OrElse .ChIncLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .ChIncTop
                    Me.Left = .ChIncLeft
                    Me.WindowState = .ChIncWindowState
                End If
            End If
        End With

        Dim xLgdValStr As String = String.Empty
        Dim xLSVIStr As ListViewItem
        Dim xSMeth As New C_StringMethods
        ' Walks the rows from last to first, so the last row assigned through Income becomes the
        ' first series added.
        For lLSVICtr As Integer = moIncomeRows.Count - 1 To 0 Step -1
            xLSVIStr = moIncomeRows(lLSVICtr)
            Dim axValues As Integer() = New Integer() {}
            ' Value subitems go through CInt, which rounds half to even, so 12.5 becomes 12 and
            ' 13.5 becomes 14.
            For lIRowCtr As Integer = 0 To xLSVIStr.SubItems.Count - 1
                If lIRowCtr = 0 Then
                    xLgdValStr = xLSVIStr.SubItems(lIRowCtr).Text
                Else
                    ar.AddIntegerToArray(axValues, CInt(xSMeth.DecimalFromText(xLSVIStr.SubItems(lIRowCtr).Text)))
                End If
            Next
            With chtIncome
                '..Add the current income to the chart
                .Series.Add(New Series(xLgdValStr))
                .Series(xLgdValStr).IsValueShownAsLabel = False               '..Do not display the values on the chart
                .Series(xLgdValStr).ChartType = SeriesChartType.StackedColumn    '..Type of chart created
                .Series(xLgdValStr).BorderWidth = 1
                .Series(xLgdValStr).BorderColor = Color.DarkBlue
                ' Labels and values are paired by position, so each row needs one value column per
                ' date label.
                .Series(xLgdValStr).Points.DataBindXY(xValues, axValues)
            End With
        Next

        '..Set the chart title
        If mtTitle.Length > 0 Then
            Dim xTitle As Title
            xTitle = Me.chtIncome.Titles.Add(mtTitle)
            With xTitle
                .ForeColor = Color.Black
                .BackColor = Color.Transparent
                .Font = New Font("Helvetica", 14, FontStyle.Regular)
                .BorderColor = Color.Transparent
            End With
        End If
        '..Add an Ad to the chart
        Dim xAd As New C_ChartAd
        ' The ad title is added even when no chart title was set.
        Me.chtIncome.Titles.Add(xAd.TheAd)
        xAd = Nothing

        '..Show the chart legend for identification
        Me.chtIncome.Legends(0).Enabled = True
        Me.chtIncome.Legends(0).BackColor = Color.Transparent


        '..Set the Chart Area attributes
        '  Set X Axis
        With Me.chtIncome.ChartAreas(0).AxisX
            .Interval = 1
            .LineColor = Color.Black
            .LineWidth = 1
            .Title = " "
            .MajorGrid.LineWidth = 1
        End With
        '  Set the Y Axis
        With Me.chtIncome.ChartAreas(0).AxisY
            .LineColor = Color.Black
            .LineWidth = 1
            Dim xS As New C_StringBuilder
            With xS
                .Clear()
                .AppendString("Net Income")
                .AppendString(vbCrLf)
                .AppendString("expected after ")
                ' The Y-axis title carries the date on which the form was shown, not a date taken
                ' from the projection.
                .AppendString(Now.ToShortDateString)
            End With
            .Title = xS.FullText
            .MajorGrid.LineWidth = 1
            .MajorGrid.LineColor = Color.Black

        End With
        '  Set the back ground color
        With Me.chtIncome.ChartAreas(0)
            .BackColor = Color.LightGray
            .BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        End With
    End Sub

    Private Sub tspMenu_Preview_Click(sender As Object, _
                                     e As EventArgs) _
               Handles tspMenu_Preview.Click
        Me.chtIncome.Printing.PageSetup()
        Me.chtIncome.Printing.PrintPreview()
        Me.chtIncome.Focus()
    End Sub

    Private Sub tspMenu_Print_Click(sender As Object, _
                                 e As EventArgs) _
           Handles tspMenu_Print.Click
        Me.chtIncome.Printing.PageSetup()
        Me.chtIncome.Printing.Print(True)
        Me.chtIncome.Focus()
    End Sub

    Private Sub tspMenu_Copy_Click(sender As Object, e As EventArgs) _
        Handles tspMenu_Copy.Click

        ' Creating C_CopyChart with the chart is the whole action, and the instance is not kept.
        Dim CC As New C_CopyChart(Me.chtIncome)

    End Sub

    ''' <summary>
    ''' Clears any earlier series and titles, then appends the dates at indices 1 through UBound-2
    ''' as short-date strings, skipping index 0 and the last two; with UBound 14 this adds twelve
    ''' labels. Labels are appended to xValues, not replacing what is already there.
    ''' </summary>
    Public Sub SetDates(ByVal Dates As C_Projection_Dates)
        Dim xArr As New C_Arrays
        With Me.chtIncome
            .Series.Clear()
            .Titles.Clear()
            Dim LBoundY As Integer
            Dim UBoundY As Integer
            LBoundY = 1
            UBoundY = Dates.UBound - 2
            For tRow As Integer = LBoundY To UBoundY
                xArr.AddStringToArray(xValues, Dates.Item(tRow, False).ToShortDateString)
            Next
        End With

    End Sub

    ''' <summary>
    ''' Each assignment appends one more row rather than replacing the previous one.
    ''' </summary>
    Public WriteOnly Property Income As ListViewItem
        Set(value As ListViewItem)
            moIncomeRows.Add(value)
        End Set
    End Property

    Public WriteOnly Property Title As String
        Set(value As String)
            ' An empty title makes Shown skip the chart title entirely.
            mtTitle = value
        End Set
    End Property

End Class
