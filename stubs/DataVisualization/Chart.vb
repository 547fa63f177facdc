' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting.Chart), because Mono's
' copy is unimplemented. A Control implementing only the members the program calls; it draws plainly
' with GDI+ its titles, its legend and its first chart area: columns, stacked columns (side by side per
' StackedGroupName) or a pie, with axes, axis titles, labels and grid lines.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly maBrightPastel As Color() = {
            Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10),
            Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105),
            Color.FromArgb(255, 227, 130), Color.FromArgb(18, 156, 221), Color.FromArgb(202, 107, 75),
            Color.FromArgb(0, 92, 219), Color.FromArgb(243, 210, 136), Color.FromArgb(80, 99, 129),
            Color.FromArgb(241, 185, 168), Color.FromArgb(224, 131, 10), Color.FromArgb(120, 147, 190)}
        Private Shared ReadOnly maSeaGreen As Color() = {
            Color.SeaGreen, Color.MediumAquamarine, Color.SteelBlue, Color.DarkCyan, Color.CadetBlue,
            Color.MediumSeaGreen, Color.MediumTurquoise, Color.LightSteelBlue, Color.DarkSeaGreen, Color.SkyBlue}
        Private Shared ReadOnly moFont As New Font("Microsoft Sans Serif", 8.0!)

        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BorderlineColor As Color = Color.Empty
        Public Property BorderlineWidth As Integer = 1
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Legends As LegendCollection
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Titles As TitleCollection
        Public ReadOnly Property Printing As PrintingManager

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            ChartAreas = New ChartAreaCollection(Me)
            Legends = New LegendCollection(Me)
            Series = New SeriesCollection(Me)
            Titles = New TitleCollection(Me)
            Printing = New PrintingManager(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>
        ''' Draws the whole chart into Bounds: background, titles (docked top or bottom, in order),
        ''' legend on the right, then the first chart area in what is left.
        ''' </summary>
        Friend Sub Draw(ByVal g As Graphics, ByVal Bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim rc As Rectangle = Bounds
            ' Only the Raised skin is drawn, as a flat shadow offset by 5 pixels. The real Chart
            ' draws its border skins as framed 3D borders and has other skin styles, which are
            ' ignored here.
            If BorderSkin.SkinStyle = BorderSkinStyle.Raised Then
                ' A raised panel: the chart casts a shadow of the skin colour on a white page.
                g.FillRectangle(Brushes.White, rc)
                Using loBrush As New SolidBrush(BorderSkin.BackColor)
                    g.FillRectangle(loBrush, rc.X + 5, rc.Y + 5, rc.Width - 5, rc.Height - 5)
                End Using
                rc = New Rectangle(rc.X, rc.Y, rc.Width - 5, rc.Height - 5)
            End If
            FillBack(g, rc, BackColor, BackSecondaryColor, BackGradientStyle)
            If BorderlineWidth > 0 AndAlso BorderlineColor.A > 0 Then
                Using loPen As New Pen(BorderlineColor, BorderlineWidth)
                    g.DrawRectangle(loPen, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                End Using
            End If
            rc.Inflate(-6, -6)
            For Each loTitle As Title In Titles
                rc = DrawTitle(g, loTitle, rc)
            Next
            rc = DrawLegend(g, rc)
            ' Only the first chart area is drawn, unlike the real Chart, which lays out and draws
            ' every area in ChartAreas.
            If ChartAreas.Count > 0 Then DrawArea(g, ChartAreas(0), rc)
        End Sub

        Private Function PaletteColor(ByVal Index As Integer) As Color
            ' Any palette other than SeaGreen falls back to the BrightPastel colours here. The
            ' real Chart has its own colour set for each ChartColorPalette value.
            Dim laColors As Color() = If(Palette = ChartColorPalette.SeaGreen, maSeaGreen, maBrightPastel)
            Return laColors(Index Mod laColors.Length)
        End Function

        Private Shared Sub FillBack(ByVal g As Graphics, ByVal rc As Rectangle, ByVal BackColor As Color,
                                    ByVal SecondaryColor As Color, ByVal Style As GradientStyle)
            If BackColor.A = 0 OrElse rc.Width <= 0 OrElse rc.Height <= 0 Then Return
            ' Every gradient style other than LeftRight is drawn here as a 45-degree diagonal
            ' blend. The real Chart draws each GradientStyle in its own direction, for example
            ' TopBottom as a vertical blend.
            If Style = GradientStyle.None Then
                Using loBrush As New SolidBrush(BackColor)
                    g.FillRectangle(loBrush, rc)
                End Using
            Else
                If SecondaryColor.IsEmpty Then SecondaryColor = Color.White
                Dim rcBrush As Rectangle = rc
                rcBrush.Inflate(1, 1)
                Using loBrush As New LinearGradientBrush(rcBrush, BackColor, SecondaryColor,
                                                         If(Style = GradientStyle.LeftRight, 0.0!, 45.0!))
                    g.FillRectangle(loBrush, rc)
                End Using
            End If
        End Sub

        Private Shared Function AlignedFormat(ByVal Alignment As ContentAlignment) As StringFormat
            Dim loFormat As New StringFormat
            Select Case Alignment
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    loFormat.Alignment = StringAlignment.Near
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    loFormat.Alignment = StringAlignment.Far
                Case Else
                    loFormat.Alignment = StringAlignment.Center
            End Select
            Select Case Alignment
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    loFormat.LineAlignment = StringAlignment.Near
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    loFormat.LineAlignment = StringAlignment.Far
                Case Else
                    loFormat.LineAlignment = StringAlignment.Center
            End Select
            Return loFormat
        End Function

        Private Function DrawTitle(ByVal g As Graphics, ByVal oTitle As Title, ByVal rc As Rectangle) As Rectangle
            If oTitle.Text.Length = 0 OrElse rc.Width <= 0 Then Return rc
            Dim lnHeight As Integer = CInt(Math.Ceiling(g.MeasureString(oTitle.Text, oTitle.Font, rc.Width).Height))
            Dim rcTitle As Rectangle
            ' Only Bottom docking is honoured, and Left or Right titles are stacked at the top
            ' here. The real Chart places such titles at the sides.
            If oTitle.Docking = Docking.Bottom Then
                rcTitle = New Rectangle(rc.X, rc.Bottom - lnHeight, rc.Width, lnHeight)
            Else
                rcTitle = New Rectangle(rc.X, rc.Y, rc.Width, lnHeight)
                rc.Y += lnHeight
            End If
            rc.Height -= lnHeight
            If oTitle.BackColor.A > 0 Then
                Using loBrush As New SolidBrush(oTitle.BackColor)
                    g.FillRectangle(loBrush, rcTitle)
                End Using
            End If
            If oTitle.BorderColor.A > 0 Then
                Using loPen As New Pen(oTitle.BorderColor)
                    g.DrawRectangle(loPen, rcTitle)
                End Using
            End If
            Using loFormat As StringFormat = AlignedFormat(oTitle.Alignment), loBrush As New SolidBrush(oTitle.ForeColor)
                g.DrawString(oTitle.Text, oTitle.Font, loBrush, rcTitle, loFormat)
            End Using
            Return rc
        End Function

        ''' <summary>
        ''' Legend entries: one per visible series, or one per point of a pie, in the palette colours.
        ''' </summary>
        Private Function LegendEntries() As List(Of KeyValuePair(Of String, Color))
            Dim laEntries As New List(Of KeyValuePair(Of String, Color))
            Dim lbStacked As Boolean = False
            For i As Integer = 0 To Series.Count - 1
                Dim loSeries As Series = Series(i)
                If Not loSeries.IsVisibleInLegend Then Continue For
                If loSeries.ChartType = SeriesChartType.Pie Then
                    For j As Integer = 0 To loSeries.Points.Count - 1
                        Dim loPoint As DataPoint = loSeries.Points(j)
                        Dim ltText As String = If(loSeries.LegendText.Length > 0, loSeries.FormatText(loSeries.LegendText, loPoint), loPoint.AxisLabel)
                        laEntries.Add(New KeyValuePair(Of String, Color)(ltText, PaletteColor(j)))
                    Next
                Else
                    laEntries.Add(New KeyValuePair(Of String, Color)(If(loSeries.LegendText.Length > 0, loSeries.LegendText, loSeries.Name), PaletteColor(i)))
                    If loSeries.ChartType = SeriesChartType.StackedColumn Then lbStacked = True
                End If
            Next
            If Legends(0).LegendItemOrder = LegendItemOrder.ReversedSeriesOrder OrElse lbStacked Then laEntries.Reverse()
            Return laEntries
        End Function

        Private Function DrawLegend(ByVal g As Graphics, ByVal rc As Rectangle) As Rectangle
            ' Only the first legend is used, and it always sits at the right in one fixed 8-point
            ' font. The real Chart honours each legend's Docking and Font.
            If Legends.Count = 0 OrElse Not Legends(0).Enabled Then Return rc
            Dim laEntries As List(Of KeyValuePair(Of String, Color)) = LegendEntries()
            If laEntries.Count = 0 Then Return rc
            Dim lnLine As Single = g.MeasureString("Ag", moFont).Height
            Dim lnMarker As Single = lnLine * 1.5!
            Dim lnTextWidth As Single = 0
            For Each loEntry As KeyValuePair(Of String, Color) In laEntries
                lnTextWidth = Math.Max(lnTextWidth, g.MeasureString(loEntry.Key, moFont).Width)
            Next
            Dim lnWidth As Integer = CInt(Math.Min(Math.Ceiling(lnMarker + lnTextWidth + 16), rc.Width \ 3))
            Dim rcLegend As New Rectangle(rc.Right - lnWidth, rc.Y, lnWidth, CInt(Math.Ceiling(laEntries.Count * (lnLine + 2) + 8)))
            If Legends(0).BackColor.A > 0 Then
                Using loBrush As New SolidBrush(Legends(0).BackColor)
                    g.FillRectangle(loBrush, rcLegend)
                End Using
            End If
            Dim lnY As Single = rcLegend.Y + 4
            For Each loEntry As KeyValuePair(Of String, Color) In laEntries
                Using loBrush As New SolidBrush(loEntry.Value)
                    g.FillRectangle(loBrush, rcLegend.X + 4, lnY + 2, lnMarker, lnLine - 4)
                End Using
                g.DrawRectangle(Pens.Gray, rcLegend.X + 4, lnY + 2, lnMarker, lnLine - 4)
                g.DrawString(loEntry.Key, moFont, Brushes.Black,
                             New RectangleF(rcLegend.X + 8 + lnMarker, lnY, rcLegend.Width - 12 - lnMarker, lnLine))
                lnY += lnLine + 2
            Next
            rc.Width -= lnWidth + 4
            Return rc
        End Function

        Private Sub DrawArea(ByVal g As Graphics, ByVal oArea As ChartArea, ByVal rc As Rectangle)
            Dim laSeries As New List(Of Series)
            For Each loSeries As Series In Series
                If loSeries.ChartArea.Length = 0 OrElse loSeries.ChartArea = oArea.Name Then laSeries.Add(loSeries)
            Next
            For Each loSeries As Series In laSeries
                If loSeries.ChartType = SeriesChartType.Pie Then
                    DrawPie(g, loSeries, oArea, rc)
                    Return
                End If
            Next
            ' A series of any type other than Pie or StackedColumn, such as Line, is drawn here as
            ' plain columns. The real Chart draws each SeriesChartType in its own form.
            DrawColumns(g, laSeries, oArea, rc)
        End Sub

        ' One column segment: which series and point, its slot beside the others and its value span.
        Private Structure Segment
            Dim Series As Series
            Dim Point As DataPoint
            Dim Category As Integer
            Dim Slot As Integer
            Dim Low As Double
            Dim High As Double
        End Structure

        Private Shared Function NiceStep(ByVal Range As Double) As Double
            If Range <= 0 Then Return 1
            Dim lnRaw As Double = Range / 5
            Dim lnMagnitude As Double = Math.Pow(10, Math.Floor(Math.Log10(lnRaw)))
            Dim lnFraction As Double = lnRaw / lnMagnitude
            Return lnMagnitude * If(lnFraction <= 1, 1, If(lnFraction <= 2, 2, If(lnFraction <= 5, 5, 10)))
        End Function

        ''' <summary>
        ''' Columns per category: each Column series has its own slot; StackedColumn series stack in one
        ''' slot per StackedGroupName. The Y axis always includes zero.
        ''' </summary>
        Private Sub DrawColumns(ByVal g As Graphics, ByVal aSeries As List(Of Series), ByVal oArea As ChartArea, ByVal rc As Rectangle)
            Dim laGroups As New List(Of String)
            Dim laSegments As New List(Of Segment)
            Dim lnCategories As Integer = 0
            Dim laSlot(aSeries.Count - 1) As Integer
            For k As Integer = 0 To aSeries.Count - 1
                Dim ltGroup As String = If(aSeries(k).ChartType = SeriesChartType.StackedColumn,
                                           "Stacked:" & aSeries(k)("StackedGroupName"), "Column:" & k)
                If Not laGroups.Contains(ltGroup) Then laGroups.Add(ltGroup)
                laSlot(k) = laGroups.IndexOf(ltGroup)
                lnCategories = Math.Max(lnCategories, aSeries(k).Points.Count)
            Next
            Dim lnMin As Double = 0
            Dim lnMax As Double = 0
            For i As Integer = 0 To lnCategories - 1
                Dim laPositive(laGroups.Count - 1) As Double
                Dim laNegative(laGroups.Count - 1) As Double
                For k As Integer = 0 To aSeries.Count - 1
                    If i >= aSeries(k).Points.Count Then Continue For
                    Dim loSegment As New Segment With {.Series = aSeries(k), .Point = aSeries(k).Points(i), .Category = i, .Slot = laSlot(k)}
                    Dim lnY As Double = loSegment.Point.YValues(0)
                    If aSeries(k).ChartType = SeriesChartType.StackedColumn Then
                        If lnY >= 0 Then
                            loSegment.Low = laPositive(loSegment.Slot)
                            laPositive(loSegment.Slot) += lnY
                            loSegment.High = laPositive(loSegment.Slot)
                        Else
                            loSegment.High = laNegative(loSegment.Slot)
                            laNegative(loSegment.Slot) += lnY
                            loSegment.Low = laNegative(loSegment.Slot)
                        End If
                    Else
                        loSegment.Low = Math.Min(0, lnY)
                        loSegment.High = Math.Max(0, lnY)
                    End If
                    lnMin = Math.Min(lnMin, loSegment.Low)
                    lnMax = Math.Max(lnMax, loSegment.High)
                    laSegments.Add(loSegment)
                Next
            Next

            Dim lnStep As Double = oArea.AxisY.Interval
            If lnStep <= 0 Then lnStep = NiceStep(lnMax - lnMin)
            Dim lnBottom As Double = Math.Floor(lnMin / lnStep) * lnStep
            Dim lnTop As Double = Math.Ceiling(lnMax / lnStep) * lnStep
            If lnTop = lnBottom Then lnTop = lnBottom + lnStep
            Dim laTicks As New List(Of Double)
            For t As Integer = 0 To CInt(Math.Round((lnTop - lnBottom) / lnStep))
                laTicks.Add(Math.Round(lnBottom + t * lnStep, 10))
            Next

            ' Layout: Y title and labels on the left, X labels (turned 45 degrees when they do not fit) and
            ' X title below.
            Dim lnLine As Single = g.MeasureString("Ag", moFont).Height
            Dim lnYLabelWidth As Single = 0
            For Each lnTick As Double In laTicks
                lnYLabelWidth = Math.Max(lnYLabelWidth, g.MeasureString(lnTick.ToString(), moFont).Width)
            Next
            Dim szYTitle As SizeF = If(oArea.AxisY.Title.Length > 0, g.MeasureString(oArea.AxisY.Title, moFont), SizeF.Empty)
            Dim szXTitle As SizeF = If(oArea.AxisX.Title.Length > 0, g.MeasureString(oArea.AxisX.Title, moFont), SizeF.Empty)
            Dim laXLabels(lnCategories - 1) As String
            Dim lnXLabelWidth As Single = 0
            For i As Integer = 0 To lnCategories - 1
                laXLabels(i) = (i + 1).ToString()
                For Each loSeries As Series In aSeries
                    If i < loSeries.Points.Count AndAlso loSeries.Points(i).AxisLabel.Length > 0 Then
                        laXLabels(i) = loSeries.Points(i).AxisLabel
                        Exit For
                    End If
                Next
                lnXLabelWidth = Math.Max(lnXLabelWidth, g.MeasureString(laXLabels(i), moFont).Width)
            Next
            Dim lnLeft As Single = rc.X + szYTitle.Height + 4 + lnYLabelWidth + 6
            Dim lnRight As Single = rc.Right - 10
            Dim lnSlotWidth As Single = (lnRight - lnLeft) / Math.Max(lnCategories, 1)
            Dim lnInterval As Integer = Math.Max(1, CInt(oArea.AxisX.Interval))
            Dim lbTurned As Boolean = lnXLabelWidth > lnSlotWidth * lnInterval - 4
            Dim lnXLabelHeight As Single = If(lbTurned, (lnXLabelWidth + lnLine) * 0.7071!, lnLine)
            Dim rcPlot As New RectangleF(lnLeft, rc.Y + lnLine / 2 + 2, lnRight - lnLeft,
                                         rc.Bottom - szXTitle.Height - lnXLabelHeight - 8 - (rc.Y + lnLine / 2 + 2))
            If rcPlot.Width <= 0 OrElse rcPlot.Height <= 0 Then Return
            Dim lfY As Func(Of Double, Single) = Function(v As Double) CSng(rcPlot.Bottom - (v - lnBottom) / (lnTop - lnBottom) * rcPlot.Height)
            Dim lfX As Func(Of Integer, Single) = Function(i As Integer) rcPlot.X + (i + 0.5!) * lnSlotWidth

            FillBack(g, Rectangle.Round(rcPlot), oArea.BackColor, Color.Empty, oArea.BackGradientStyle)

            With oArea.AxisY.MajorGrid
                If .LineWidth > 0 Then
                    Using loPen As New Pen(.LineColor, .LineWidth)
                        For Each lnTick As Double In laTicks
                            g.DrawLine(loPen, rcPlot.Left, lfY(lnTick), rcPlot.Right, lfY(lnTick))
                        Next
                    End Using
                End If
            End With
            With oArea.AxisX.MajorGrid
                If .LineWidth > 0 Then
                    Using loPen As New Pen(.LineColor, .LineWidth)
                        For i As Integer = 0 To lnCategories - 1 Step lnInterval
                            g.DrawLine(loPen, lfX(i), rcPlot.Top, lfX(i), rcPlot.Bottom)
                        Next
                    End Using
                End If
            End With

            Dim lnColumnWidth As Single = lnSlotWidth * 0.8! / Math.Max(laGroups.Count, 1)
            For Each loSegment As Segment In laSegments
                Dim lnX As Single = lfX(loSegment.Category) - lnSlotWidth * 0.4! + loSegment.Slot * lnColumnWidth
                Dim rcColumn As New RectangleF(lnX, lfY(loSegment.High), lnColumnWidth, lfY(loSegment.Low) - lfY(loSegment.High))
                Using loBrush As New SolidBrush(PaletteColor(Series.IndexOf(loSegment.Series)))
                    g.FillRectangle(loBrush, rcColumn)
                End Using
                If loSegment.Series.BorderWidth > 0 AndAlso loSegment.Series.BorderColor.A > 0 Then
                    Using loPen As New Pen(loSegment.Series.BorderColor, loSegment.Series.BorderWidth)
                        g.DrawRectangle(loPen, rcColumn.X, rcColumn.Y, rcColumn.Width, rcColumn.Height)
                    End Using
                End If
            Next
            For Each loSegment As Segment In laSegments
                Dim loSeries As Series = loSegment.Series
                If Not loSeries.IsValueShownAsLabel AndAlso loSeries.Label.Length = 0 Then Continue For
                Dim ltText As String = If(loSeries.Label.Length > 0, loSeries.FormatText(loSeries.Label, loSegment.Point), loSegment.Point.YValues(0).ToString())
                Dim szText As SizeF = g.MeasureString(ltText, moFont)
                Dim lnX As Single = lfX(loSegment.Category) - lnSlotWidth * 0.4! + (loSegment.Slot + 0.5!) * lnColumnWidth - szText.Width / 2
                Dim lnY As Single
                If loSeries.ChartType = SeriesChartType.StackedColumn Then
                    lnY = (lfY(loSegment.Low) + lfY(loSegment.High) - szText.Height) / 2
                ElseIf loSegment.Point.YValues(0) < 0 Then
                    lnY = lfY(loSegment.Low) + 1
                Else
                    lnY = lfY(loSegment.High) - szText.Height - 1
                End If
                g.DrawString(ltText, moFont, Brushes.Black, lnX, lnY)
            Next

            Using loPen As New Pen(oArea.AxisY.LineColor, oArea.AxisY.LineWidth)
                g.DrawLine(loPen, rcPlot.Left, rcPlot.Top, rcPlot.Left, rcPlot.Bottom)
                For Each lnTick As Double In laTicks
                    g.DrawLine(loPen, rcPlot.Left - 4, lfY(lnTick), rcPlot.Left, lfY(lnTick))
                Next
            End Using
            Using loPen As New Pen(oArea.AxisX.LineColor, oArea.AxisX.LineWidth)
                g.DrawLine(loPen, rcPlot.Left, rcPlot.Bottom, rcPlot.Right, rcPlot.Bottom)
                For i As Integer = 0 To lnCategories - 1 Step lnInterval
                    g.DrawLine(loPen, lfX(i), rcPlot.Bottom, lfX(i), rcPlot.Bottom + 4)
                Next
            End Using

            Using loRight As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center},
                  loCenter As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                For Each lnTick As Double In laTicks
                    g.DrawString(lnTick.ToString(), moFont, Brushes.Black, rcPlot.Left - 6, lfY(lnTick), loRight)
                Next
                For i As Integer = 0 To lnCategories - 1 Step lnInterval
                    If lbTurned Then
                        Dim loState As GraphicsState = g.Save()
                        g.TranslateTransform(lfX(i), rcPlot.Bottom + 6)
                        g.RotateTransform(-45)
                        g.DrawString(laXLabels(i), moFont, Brushes.Black, -g.MeasureString(laXLabels(i), moFont).Width, 0)
                        g.Restore(loState)
                    Else
                        g.DrawString(laXLabels(i), moFont, Brushes.Black, lfX(i), rcPlot.Bottom + 5 + lnLine / 2, loCenter)
                    End If
                Next
                If szXTitle.Height > 0 Then
                    g.DrawString(oArea.AxisX.Title, moFont, Brushes.Black,
                                 New RectangleF(rcPlot.X, rc.Bottom - szXTitle.Height, rcPlot.Width, szXTitle.Height), loCenter)
                End If
                If szYTitle.Height > 0 Then
                    Dim loState As GraphicsState = g.Save()
                    g.TranslateTransform(rc.X + szYTitle.Height / 2, rcPlot.Y + rcPlot.Height / 2)
                    g.RotateTransform(-90)
                    g.DrawString(oArea.AxisY.Title, moFont, Brushes.Black,
                                 New RectangleF(-rcPlot.Height / 2, -szYTitle.Height / 2, rcPlot.Height, szYTitle.Height), loCenter)
                    g.Restore(loState)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' A pie of the positive values starting at 12 o'clock, one palette colour per point; labels sit
        ''' on the slices, or outside with a leader line when the series' PieLabelStyle is "Outside".
        ''' </summary>
        Private Sub DrawPie(ByVal g As Graphics, ByVal oSeries As Series, ByVal oArea As ChartArea, ByVal rc As Rectangle)
            FillBack(g, rc, oArea.BackColor, Color.Empty, oArea.BackGradientStyle)
            Dim lnTotal As Double = 0
            Dim laLabels(oSeries.Points.Count - 1) As String
            Dim lnLabelWidth As Single = 0
            For j As Integer = 0 To oSeries.Points.Count - 1
                Dim loPoint As DataPoint = oSeries.Points(j)
                If loPoint.YValues(0) > 0 Then lnTotal += loPoint.YValues(0)
                laLabels(j) = If(oSeries.Label.Length > 0, oSeries.FormatText(oSeries.Label, loPoint),
                                 If(oSeries.IsValueShownAsLabel, loPoint.YValues(0).ToString(), loPoint.AxisLabel))
                lnLabelWidth = Math.Max(lnLabelWidth, g.MeasureString(laLabels(j), moFont).Width)
            Next
            Dim lnLine As Single = g.MeasureString("Ag", moFont).Height
            Dim lbOutside As Boolean = String.Equals(oSeries("PieLabelStyle"), "Outside", StringComparison.OrdinalIgnoreCase)
            Dim lnDiameter As Single = Math.Min(rc.Width, rc.Height) - 10
            If lbOutside Then lnDiameter = Math.Min(rc.Width - 2 * (lnLabelWidth + 30), rc.Height - 2 * (lnLine + 30))
            If lnDiameter <= 0 OrElse lnTotal = 0 Then Return
            Dim lnRadius As Single = lnDiameter / 2
            Dim ptCenter As New PointF(rc.X + rc.Width / 2.0!, rc.Y + rc.Height / 2.0!)
            Dim rcPie As New RectangleF(ptCenter.X - lnRadius, ptCenter.Y - lnRadius, lnDiameter, lnDiameter)

            Dim lnAngle As Single = -90
            Dim laMiddles(oSeries.Points.Count - 1) As Double
            For j As Integer = 0 To oSeries.Points.Count - 1
                Dim lnY As Double = oSeries.Points(j).YValues(0)
                laMiddles(j) = Double.NaN
                If lnY <= 0 Then Continue For
                Dim lnSweep As Single = CSng(lnY / lnTotal * 360)
                Using loBrush As New SolidBrush(PaletteColor(j))
                    g.FillPie(loBrush, rcPie.X, rcPie.Y, rcPie.Width, rcPie.Height, lnAngle, lnSweep)
                End Using
                If oSeries.BorderWidth > 0 AndAlso oSeries.BorderColor.A > 0 Then
                    Using loPen As New Pen(oSeries.BorderColor, oSeries.BorderWidth)
                        g.DrawPie(loPen, rcPie.X, rcPie.Y, rcPie.Width, rcPie.Height, lnAngle, lnSweep)
                    End Using
                End If
                laMiddles(j) = (lnAngle + lnSweep / 2) * Math.PI / 180
                lnAngle += lnSweep
            Next

            For j As Integer = 0 To oSeries.Points.Count - 1
                If Double.IsNaN(laMiddles(j)) OrElse laLabels(j).Length = 0 Then Continue For
                Dim lnCos As Single = CSng(Math.Cos(laMiddles(j)))
                Dim lnSin As Single = CSng(Math.Sin(laMiddles(j)))
                If lbOutside Then
                    Dim ptEdge As New PointF(ptCenter.X + lnCos * lnRadius, ptCenter.Y + lnSin * lnRadius)
                    Dim ptLabel As New PointF(ptCenter.X + lnCos * (lnRadius + 20), ptCenter.Y + lnSin * (lnRadius + 20))
                    g.DrawLine(Pens.Black, ptEdge, ptLabel)
                    Using loFormat As New StringFormat With {.Alignment = If(lnCos >= 0, StringAlignment.Near, StringAlignment.Far),
                                                             .LineAlignment = StringAlignment.Center}
                        g.DrawString(laLabels(j), moFont, Brushes.Black, ptLabel.X + If(lnCos >= 0, 3, -3), ptLabel.Y, loFormat)
                    End Using
                Else
                    Using loFormat As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                        g.DrawString(laLabels(j), moFont, Brushes.Black, ptCenter.X + lnCos * lnRadius * 0.6!, ptCenter.Y + lnSin * lnRadius * 0.6!, loFormat)
                    End Using
                End If
            Next
        End Sub

    End Class

End Namespace
